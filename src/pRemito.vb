' Reads and writes delivery notes in the MySQL table remito, adds the per-note cost sums from
' costo_remito, and maps each row onto a Remito object. All methods share one command, one data
' adapter and one dataset held in fields. For that reason most methods clear the parameters and
' reset the dataset before reusing them, and two calls on one instance cannot run at the same time
' without mixing their state. Every statement, including insert, update and delete, runs by
' filling the adapter, and every parameter value is bound through agregarParametro as text. A note
' is identified by numero together with tipo: ingresarRemito picks the next numero for each tipo,
' and the update methods match on a number plus remito.Tipo.
Imports MySql.Data.MySqlClient

Public Class pRemito

    Private myConnectionString As String
    Dim conn As New MySqlConnection
    ''' <summary>
    ''' Every method sets Connection and CommandText on this one command before using it. The text
    ''' and parameters left by one call stay in place until the next call replaces or clears them.
    ''' </summary>
    Dim command As New MySqlCommand
    ''' <summary>
    ''' Reads and writes alike run through this adapter's Fill, with the shared command as its
    ''' SelectCommand. For insert, update and delete the statement takes effect on the server when
    ''' Fill executes it, and no rows come back.
    ''' </summary>
    Dim da As New MySqlDataAdapter
    ''' <summary>
    ''' Holds whichever of the tables remito, provisorio and consulta Fill creates. Fill adds rows
    ''' to an existing table of the same name, so methods reset the dataset first to make row
    ''' indexes start with the current query's results.
    ''' </summary>
    Dim dataset As New DataSet

    ''' <summary>
    ''' Concatenating with an empty string turns each value into text before it is bound, so the
    ''' integer 42 is sent as "42" and a Nothing value is sent as an empty string, not as NULL.
    ''' AddWithValue appends to the collection, which is why callers clear command.Parameters before
    ''' binding a new set.
    ''' </summary>
    Private Sub agregarParametro(nombre As String, valor As Object)
        command.Parameters.AddWithValue(nombre, "" & valor)
    End Sub

    ''' <summary>
    ''' Quotes a possibly dotted column name for MySQL. Each part is trimmed, any backtick in it is
    ''' doubled, and the part is wrapped in backticks. For example, " r . numero " becomes
    ''' `r`.`numero`, and a`b becomes `a``b`, so the value can only ever name a column.
    ''' </summary>
    Private Function nombreColumna(nombre As String) As String
        Dim partes As String() = Array.ConvertAll(nombre.Split("."c), Function(p) "`" & p.Trim().Replace("`", "``") & "`")
        Return String.Join(".", partes)
    End Function

    ''' <summary>
    ''' Binds the values shared by the insert and the update. estado and numero are left to the
    ''' caller, because the insert binds both and the update binds only numero. estado is written
    ''' only by ingresarRemito and actualizarEstado. The date arrives already formatted as text.
    ''' </summary>
    Private Sub agregarParametrosRemito(remito As Remito, fechaFormateada As String)
        agregarParametro("@sres", remito.Sres)
        agregarParametro("@folio", remito.Folio)
        agregarParametro("@domicilio", remito.Domicilio)
        agregarParametro("@destino", remito.Destino)
        agregarParametro("@bultos", remito.Bultos)
        agregarParametro("@unidades", remito.Unidades)
        agregarParametro("@descripcion", remito.Descripcion)
        agregarParametro("@fecha", fechaFormateada)
        agregarParametro("@dua", remito.Dua)
        agregarParametro("@valor", remito.Valor)
        agregarParametro("@cont", remito.Cont)
        agregarParametro("@referencia", remito.Referencia)
        agregarParametro("@psto", remito.Psto)
        agregarParametro("@hora_entrada", remito.HoraEntrada)
        agregarParametro("@hora_salida", remito.HoraSalida)
        agregarParametro("@personal_carga", remito.PersonalCarga)
        agregarParametro("@personal_piso", remito.PersonalPiso)
        agregarParametro("@trasbordo", remito.Trasbordo)
        agregarParametro("@uso_elevador", remito.UsoElevador)
        agregarParametro("@tiempo_carga", remito.TiempoCarga)
        agregarParametro("@horas_trabajadas", remito.HorasTrabajadas)
        agregarParametro("@personal", remito.Personal)
        agregarParametro("@tareas_realizadas", remito.TareasRealizadas)
        agregarParametro("@materiales", remito.Materiales)
        agregarParametro("@detalle", remito.Detalle)
        agregarParametro("@transporte", remito.Transporte)
        agregarParametro("@matricula", remito.Matricula)
        agregarParametro("@remolque", remito.Remolque)
        agregarParametro("@nombre", remito.Nombre)
        agregarParametro("@habilitacion", remito.Habilitacion)
        agregarParametro("@hora_habilitacion", remito.HoraHabilitacion)
        agregarParametro("@factura", remito.Factura)
        agregarParametro("@empresa", remito.Empresa)
        agregarParametro("@sector", remito.Sector)
        agregarParametro("@pap_ing", remito.PapIng)
        agregarParametro("@pap_frac_ing", remito.PapFracIng)
        agregarParametro("@pap_x_erro", remito.PapXErro)
        agregarParametro("@proveedor", remito.Proveedor)
        agregarParametro("@stock", remito.Stock)
        agregarParametro("@cbm", remito.Cbm)
        agregarParametro("@tonelada", remito.Tonelada)
        agregarParametro("@mes", remito.Mes)
        agregarParametro("@kilos", remito.Kilos)
        ' In modificarRemito, @tipo is both the value written and the WHERE condition, so the
        ' update finds the note by the same tipo it writes back.
        agregarParametro("@tipo", remito.Tipo)
    End Sub

    ''' <summary>
    ''' Inserts the note and returns the numero it was stored under: either the caller's own number
    ''' or the next free one for its tipo.
    ''' </summary>
    Public Function ingresarRemito(remito As Remito)

        ' Month and day are not zero-padded, so a month of 3 and a day of 7 end the text in -3-7.
        Dim fechaFormateada As String = remito.Fecha.Year & "-" & remito.Fecha.Month & "-" & remito.Fecha.Day

        ' obtenerUltimoNumero reads Rows(0) of the "remito" table without resetting it. This reset
        ' must come first, or an older row would be read as the maximum.
        dataset.Reset()

        command.Connection = connGlobal

        Dim numero As Integer = 0


        ' A number supplied by the caller is used as it is. Otherwise the next number is the
        ' highest stored for the same tipo plus one: a maximum of 41 gives 42, and a tipo with no
        ' notes yet gives 1.
        If remito.Numero IsNot Nothing Then

            numero = remito.Numero

        Else
            numero = obtenerUltimoNumero(remito.Tipo) + 1
        End If

        ' obtenerUltimoNumero left its maximum row in the remito table. Clearing it keeps that row
        ' out of the table the insert's Fill writes to.
        dataset.Reset()
        ' Unlike the update, the insert writes estado. estado_facturacion is not listed, so a new
        ' note takes whatever the table gives that column.
        command.CommandText = "insert into remito " &
                "(sres,folio,domicilio,destino,bultos,unidades,descripcion,fecha,dua,valor,cont,referencia,psto," &
                "hora_entrada,hora_salida,personal_carga,personal_piso,trasbordo,uso_elevador,tiempo_carga,horas_trabajadas," &
                "personal, tareas_realizadas,materiales,detalle,transporte,matricula,remolque,nombre,habilitacion,hora_habilitacion," &
                "factura,empresa,estado,sector,pap_ing,pap_frac_ing,pap_x_erro,proveedor,stock,cbm,tonelada,mes,kilos,numero,tipo) " &
                "values (@sres,@folio,@domicilio,@destino,@bultos,@unidades,@descripcion,@fecha,@dua,@valor,@cont,@referencia,@psto," &
                "@hora_entrada,@hora_salida,@personal_carga,@personal_piso,@trasbordo,@uso_elevador,@tiempo_carga,@horas_trabajadas," &
                "@personal,@tareas_realizadas,@materiales,@detalle,@transporte,@matricula,@remolque,@nombre,@habilitacion,@hora_habilitacion," &
                "@factura,@empresa,@estado,@sector,@pap_ing,@pap_frac_ing,@pap_x_erro,@proveedor,@stock,@cbm,@tonelada,@mes,@kilos,@numero,@tipo)"

        ' obtenerUltimoNumero left @tipo bound. Without this clear, the insert would carry @tipo
        ' twice once agregarParametrosRemito adds it again.
        command.Parameters.Clear()
        agregarParametrosRemito(remito, fechaFormateada)
        agregarParametro("@estado", remito.Estado)
        ' The number chosen above is bound here, so the stored numero and the returned value are
        ' always the same.
        agregarParametro("@numero", numero)

        da.SelectCommand = command

        ' The insert is executed by this Fill, and the remito table receives no rows from it.
        da.Fill(dataset, "remito")


        dataset.Reset()

        Return numero
    End Function

    ''' <summary>
    ''' Returns the highest numero stored for the given tipo, or 0 when that tipo has none. This
    ''' keeps numbering separate for each tipo, and ingresarRemito adds one to the result.
    ''' </summary>
    Public Function obtenerUltimoNumero(tipo As String)

        command.Connection = connGlobal

        ' MAX over no matching rows still returns exactly one row, whose value is NULL.
        command.CommandText = "select max(numero) as numero from remito where tipo=@tipo"

        command.Parameters.Clear()
        agregarParametro("@tipo", tipo)

        da.SelectCommand = command

        ' This Fill sits outside the Try below, so a database error here reaches the caller and
        ' does not become 0.
        da.Fill(dataset, "remito")

        conn.Close()

        Dim numero As Integer = 0


        ' The NULL returned for a tipo without notes cannot be converted to Integer. The Catch
        ' turns that case, like any other failure to read the row, into 0.
        Try
            numero = dataset.Tables("remito").Rows(0)("numero")

        Catch ex As Exception
            numero = 0
        End Try

        Return numero
    End Function

    ''' <summary>
    ''' Overwrites every value bound by agregarParametrosRemito on the note whose numero equals
    ''' remito.Numero and whose tipo equals remito.Tipo. estado and estado_facturacion are not part
    ''' of the statement and keep their stored values.
    ''' </summary>
    Public Sub modificarRemito(remito As Remito)

        Dim fechaFormateada As String = remito.Fecha.Year & "-" & remito.Fecha.Month & "-" & remito.Fecha.Day

        dataset.Reset()

        command.Connection = connGlobal

        ' tipo appears in both SET and WHERE with the same parameter, so this update can locate a
        ' note by its tipo but can never move it to another tipo.
        command.CommandText = "update remito set sres=@sres,folio=@folio,domicilio=@domicilio,destino=@destino,bultos=@bultos," &
                "unidades=@unidades,descripcion=@descripcion,fecha=@fecha,dua=@dua,valor=@valor,cont=@cont,referencia=@referencia," &
                "psto=@psto,hora_entrada=@hora_entrada,hora_salida=@hora_salida,personal_carga=@personal_carga,personal_piso=@personal_piso," &
                "trasbordo=@trasbordo,uso_elevador=@uso_elevador,tiempo_carga=@tiempo_carga,horas_trabajadas=@horas_trabajadas," &
                "personal=@personal, tareas_realizadas=@tareas_realizadas,materiales=@materiales,detalle=@detalle,transporte=@transporte," &
                "matricula=@matricula,remolque=@remolque,nombre=@nombre,habilitacion=@habilitacion,hora_habilitacion=@hora_habilitacion ," &
                "factura=@factura ,empresa=@empresa,sector=@sector,pap_ing=@pap_ing,pap_frac_ing=@pap_frac_ing,pap_x_erro=@pap_x_erro," &
                "proveedor=@proveedor,stock=@stock,cbm=@cbm,tonelada=@tonelada, tipo=@tipo, mes=@mes, kilos=@kilos " &
                "where numero =@numero and tipo=@tipo"

        command.Parameters.Clear()
        agregarParametrosRemito(remito, fechaFormateada)
        ' The key here comes from Numero, whereas actualizarEstado, actualizarEstadoFacturacion
        ' and modificarFacturaRemito take it from Id.
        agregarParametro("@numero", remito.Numero)

        da.SelectCommand = command

        ' The update runs as this Fill executes, and the provisorio table stays empty.
        da.Fill(dataset, "provisorio")

        dataset.Reset()

        conn.Close()

    End Sub


    ''' <summary>
    ''' Lists the notes that match any combination of number, client prefix and date range, for one
    ''' tipo or for all, and returns them as Remito objects.
    ''' </summary>
    Public Function obtenerRemitos(numero As String, cliente As String, fechaDesde As String, fechaHasta As String, tipo As String)


        dataset.Reset()
        Dim listado As New List(Of Remito)


        command.Connection = connGlobal

        If tipo = "TODOS" Then
            ' Each of cliente, numero and fechaDesde is either empty or not. The eight branches
            ' cover all eight combinations, so a text is always chosen. fechaHasta is never tested
            ' and is used only when fechaDesde is set. VB compares Nothing as equal to an empty
            ' string, so a Nothing input counts as empty.
            If cliente <> "" And numero <> "" And fechaDesde = "" Then
                command.CommandText = "SELECT * FROM remito where numero = @numero and sres like @cliente"
            ElseIf cliente <> "" And numero = "" And fechaDesde = "" Then
                command.CommandText = "SELECT * FROM remito where sres like @cliente"
            ElseIf cliente = "" And numero <> "" And fechaDesde = "" Then
                command.CommandText = "SELECT * FROM remito where numero = @numero"
            ElseIf cliente = "" And numero = "" And fechaDesde = "" Then
                command.CommandText = "SELECT * FROM remito"
            ElseIf cliente = "" And numero = "" And fechaDesde <> "" Then
                ' BETWEEN includes both ends of the range.
                command.CommandText = "SELECT * FROM remito where fecha between @fechaDesde and @fechaHasta"
            ElseIf cliente <> "" And numero <> "" And fechaDesde <> "" Then
                command.CommandText = "SELECT * FROM remito where numero = @numero and sres like @cliente and fecha between @fechaDesde and @fechaHasta"
            ElseIf cliente <> "" And numero = "" And fechaDesde <> "" Then
                command.CommandText = "SELECT * FROM remito where sres like @cliente and fecha between @fechaDesde and @fechaHasta"
            ElseIf cliente = "" And numero <> "" And fechaDesde <> "" Then
                command.CommandText = "SELECT * FROM remito where numero = @numero and fecha between @fechaDesde and @fechaHasta"
            End If
        Else
            If cliente <> "" And numero <> "" And fechaDesde = "" Then
                command.CommandText = "SELECT * FROM remito where numero = @numero and sres like @cliente and tipo=@tipo"
            ElseIf cliente <> "" And numero = "" And fechaDesde = "" Then
                command.CommandText = "SELECT * FROM remito where sres like @cliente and tipo=@tipo"
            ElseIf cliente = "" And numero <> "" And fechaDesde = "" Then
                command.CommandText = "SELECT * FROM remito where numero = @numero and tipo=@tipo"
            ElseIf cliente = "" And numero = "" And fechaDesde = "" Then
                command.CommandText = "SELECT * FROM remito where tipo=@tipo"
            ElseIf cliente = "" And numero = "" And fechaDesde <> "" Then
                command.CommandText = "SELECT * FROM remito where fecha between @fechaDesde and @fechaHasta and tipo=@tipo"
            ElseIf cliente <> "" And numero <> "" And fechaDesde <> "" Then
                command.CommandText = "SELECT * FROM remito where numero = @numero and sres like @cliente and fecha between @fechaDesde and @fechaHasta and tipo=@tipo"
            ElseIf cliente <> "" And numero = "" And fechaDesde <> "" Then
                command.CommandText = "SELECT * FROM remito where sres like @cliente and fecha between @fechaDesde and @fechaHasta and tipo=@tipo"
            ElseIf cliente = "" And numero <> "" And fechaDesde <> "" Then
                command.CommandText = "SELECT * FROM remito where numero = @numero and fecha between @fechaDesde and @fechaHasta and tipo=@tipo"
            End If
        End If

        ' All five parameters are bound whatever the chosen text refers to.
        command.Parameters.Clear()
        agregarParametro("@numero", numero)
        ' The client filter is a prefix match: "Ac" becomes "Ac%" and finds every sres that starts
        ' with Ac. A % or _ typed into cliente also works as a LIKE wildcard.
        agregarParametro("@cliente", cliente & "%")
        agregarParametro("@fechaDesde", fechaDesde)
        agregarParametro("@fechaHasta", fechaHasta)
        agregarParametro("@tipo", tipo)

        da.SelectCommand = command

        da.Fill(dataset, "consulta")

        If dataset.Tables("consulta").Rows.Count > 0 Then

            For i = 0 To dataset.Tables("consulta").Rows.Count - 1

                Dim remito As New Remito

                ' Id takes the note's numero and falls back to the row's id only when numero is 0.
                ' A row with numero 42 gives Id 42, and a row with numero 0 and id 15 gives Id 15.
                If dataset.Tables("consulta").Rows(i)("numero") = 0 Then
                    remito.Id = dataset.Tables("consulta").Rows(i)("id")
                Else
                    remito.Id = dataset.Tables("consulta").Rows(i)("numero")
                End If

                ' Columns are copied as they come from the row. estado, estado_facturacion and a
                ' cost total are not copied here, so those properties keep the values a new Remito
                ' starts with.
                remito.Folio = dataset.Tables("consulta").Rows(i)("folio")
                remito.Bultos = dataset.Tables("consulta").Rows(i)("bultos")
                remito.Cont = dataset.Tables("consulta").Rows(i)("cont")
                remito.Descripcion = dataset.Tables("consulta").Rows(i)("descripcion")
                remito.Destino = dataset.Tables("consulta").Rows(i)("destino")
                remito.Detalle = dataset.Tables("consulta").Rows(i)("detalle")
                remito.Domicilio = dataset.Tables("consulta").Rows(i)("domicilio")
                remito.Dua = dataset.Tables("consulta").Rows(i)("dua")
                remito.Fecha = dataset.Tables("consulta").Rows(i)("fecha")
                remito.Habilitacion = dataset.Tables("consulta").Rows(i)("habilitacion")
                remito.HoraEntrada = dataset.Tables("consulta").Rows(i)("hora_entrada")
                remito.HoraHabilitacion = dataset.Tables("consulta").Rows(i)("hora_habilitacion")
                remito.HoraSalida = dataset.Tables("consulta").Rows(i)("hora_salida")
                remito.HorasTrabajadas = dataset.Tables("consulta").Rows(i)("horas_trabajadas")
                remito.Materiales = dataset.Tables("consulta").Rows(i)("materiales")
                remito.Matricula = dataset.Tables("consulta").Rows(i)("matricula")
                remito.Nombre = dataset.Tables("consulta").Rows(i)("nombre")
                remito.Personal = dataset.Tables("consulta").Rows(i)("personal")
                remito.PersonalCarga = dataset.Tables("consulta").Rows(i)("personal_carga")
                remito.PersonalPiso = dataset.Tables("consulta").Rows(i)("personal_piso")
                remito.Psto = dataset.Tables("consulta").Rows(i)("psto")
                remito.Referencia = dataset.Tables("consulta").Rows(i)("referencia")
                remito.Remolque = dataset.Tables("consulta").Rows(i)("remolque")
                remito.Sres = dataset.Tables("consulta").Rows(i)("sres")
                remito.TareasRealizadas = dataset.Tables("consulta").Rows(i)("tareas_realizadas")
                remito.TiempoCarga = dataset.Tables("consulta").Rows(i)("tiempo_carga")
                remito.Transporte = dataset.Tables("consulta").Rows(i)("transporte")
                remito.Trasbordo = dataset.Tables("consulta").Rows(i)("trasbordo")
                remito.Unidades = dataset.Tables("consulta").Rows(i)("unidades")
                remito.UsoElevador = dataset.Tables("consulta").Rows(i)("uso_elevador")
                remito.Valor = dataset.Tables("consulta").Rows(i)("valor")
                remito.Factura = dataset.Tables("consulta").Rows(i)("factura")
                remito.Empresa = dataset.Tables("consulta").Rows(i)("empresa")
                remito.Sector = dataset.Tables("consulta").Rows(i)("sector")
                remito.PapIng = dataset.Tables("consulta").Rows(i)("pap_ing")
                remito.PapFracIng = dataset.Tables("consulta").Rows(i)("pap_frac_ing")
                remito.PapXErro = dataset.Tables("consulta").Rows(i)("pap_x_erro")
                remito.Proveedor = dataset.Tables("consulta").Rows(i)("proveedor")
                remito.Stock = dataset.Tables("consulta").Rows(i)("stock")
                remito.Cbm = dataset.Tables("consulta").Rows(i)("cbm")
                remito.Tonelada = dataset.Tables("consulta").Rows(i)("tonelada")
                remito.Tipo = dataset.Tables("consulta").Rows(i)("tipo")
                remito.Mes = dataset.Tables("consulta").Rows(i)("mes")
                remito.Kilos = dataset.Tables("consulta").Rows(i)("kilos")

                listado.Add(remito)
            Next
        End If

        ' When no row matches, the method returns an empty list, never Nothing.
        Return listado

    End Function

    ''' <summary>
    ''' Lists every note whose estado differs from ENVIADO_OF. Rows are mapped the same way as in
    ''' obtenerRemitos, with the same Id rule.
    ''' </summary>
    Public Function obtenerRemitosSinEnviar()


        dataset.Reset()
        Dim listado As New List(Of Remito)


        command.Connection = connGlobal

        ' For a NULL estado the comparison is unknown in SQL, so such rows are left out as well.
        ' This query binds no parameters.
        command.CommandText = "SELECT * FROM remito where estado <> 'ENVIADO_OF' "


        da.SelectCommand = command

        da.Fill(dataset, "consulta")

        If dataset.Tables("consulta").Rows.Count > 0 Then

            For i = 0 To dataset.Tables("consulta").Rows.Count - 1

                Dim remito As New Remito


                ' Same rule as in obtenerRemitos: numero, or id when numero is 0.
                If dataset.Tables("consulta").Rows(i)("numero") = 0 Then
                    remito.Id = dataset.Tables("consulta").Rows(i)("id")
                Else
                    remito.Id = dataset.Tables("consulta").Rows(i)("numero")
                End If

                ' As in obtenerRemitos, estado and estado_facturacion are not copied to the
                ' object.
                remito.Folio = dataset.Tables("consulta").Rows(i)("folio")
                remito.Bultos = dataset.Tables("consulta").Rows(i)("bultos")
                remito.Cont = dataset.Tables("consulta").Rows(i)("cont")
                remito.Descripcion = dataset.Tables("consulta").Rows(i)("descripcion")
                remito.Destino = dataset.Tables("consulta").Rows(i)("destino")
                remito.Detalle = dataset.Tables("consulta").Rows(i)("detalle")
                remito.Domicilio = dataset.Tables("consulta").Rows(i)("domicilio")
                remito.Dua = dataset.Tables("consulta").Rows(i)("dua")
                remito.Fecha = dataset.Tables("consulta").Rows(i)("fecha")
                remito.Habilitacion = dataset.Tables("consulta").Rows(i)("habilitacion")
                remito.HoraEntrada = dataset.Tables("consulta").Rows(i)("hora_entrada")
                remito.HoraHabilitacion = dataset.Tables("consulta").Rows(i)("hora_habilitacion")
                remito.HoraSalida = dataset.Tables("consulta").Rows(i)("hora_salida")
                remito.HorasTrabajadas = dataset.Tables("consulta").Rows(i)("horas_trabajadas")
                remito.Materiales = dataset.Tables("consulta").Rows(i)("materiales")
                remito.Matricula = dataset.Tables("consulta").Rows(i)("matricula")
                remito.Nombre = dataset.Tables("consulta").Rows(i)("nombre")
                remito.Personal = dataset.Tables("consulta").Rows(i)("personal")
                remito.PersonalCarga = dataset.Tables("consulta").Rows(i)("personal_carga")
                remito.PersonalPiso = dataset.Tables("consulta").Rows(i)("personal_piso")
                remito.Psto = dataset.Tables("consulta").Rows(i)("psto")
                remito.Referencia = dataset.Tables("consulta").Rows(i)("referencia")
                remito.Remolque = dataset.Tables("consulta").Rows(i)("remolque")
                remito.Sres = dataset.Tables("consulta").Rows(i)("sres")
                remito.TareasRealizadas = dataset.Tables("consulta").Rows(i)("tareas_realizadas")
                remito.TiempoCarga = dataset.Tables("consulta").Rows(i)("tiempo_carga")
                remito.Transporte = dataset.Tables("consulta").Rows(i)("transporte")
                remito.Trasbordo = dataset.Tables("consulta").Rows(i)("trasbordo")
                remito.Unidades = dataset.Tables("consulta").Rows(i)("unidades")
                remito.UsoElevador = dataset.Tables("consulta").Rows(i)("uso_elevador")
                remito.Valor = dataset.Tables("consulta").Rows(i)("valor")
                remito.Factura = dataset.Tables("consulta").Rows(i)("factura")
                remito.Empresa = dataset.Tables("consulta").Rows(i)("empresa")
                remito.Sector = dataset.Tables("consulta").Rows(i)("sector")
                remito.PapIng = dataset.Tables("consulta").Rows(i)("pap_ing")
                remito.PapFracIng = dataset.Tables("consulta").Rows(i)("pap_frac_ing")
                remito.PapXErro = dataset.Tables("consulta").Rows(i)("pap_x_erro")
                remito.Proveedor = dataset.Tables("consulta").Rows(i)("proveedor")
                remito.Stock = dataset.Tables("consulta").Rows(i)("stock")
                remito.Cbm = dataset.Tables("consulta").Rows(i)("cbm")
                remito.Tonelada = dataset.Tables("consulta").Rows(i)("tonelada")
                remito.Tipo = dataset.Tables("consulta").Rows(i)("tipo")
                remito.Mes = dataset.Tables("consulta").Rows(i)("mes")
                remito.Kilos = dataset.Tables("consulta").Rows(i)("kilos")

                listado.Add(remito)
            Next
        End If

        Return listado

    End Function

	''' <summary>
	''' Lists the notes not yet marked FACTURADO, highest number first, each with the sum of the
	''' cost rows attached to its number.
	''' </summary>
	Public Function obtenerRemitosFacturacion()


		dataset.Reset()
		Dim listado As New List(Of Remito)


		command.Connection = connGlobal

		' The LEFT JOIN keeps notes that have no cost rows; their sum comes back NULL. Cost rows
		' attach to a note by numero alone. For example, cost rows of 100 and 250.5 give
		' total_costos 350.5. Notes of different tipos with the same numero stay apart. Columns
		' outside the GROUP BY are accepted only if the server's SQL mode allows it, or if numero
		' and tipo are a key of remito.
		command.CommandText = "SELECT r.kilos,r.mes,r.id,r.numero,r.folio,r.sres,r.domicilio,r.destino,r.bultos,r.unidades,r.descripcion,r.dua,r.valor,r.cont,r.referencia,
				r.psto,r.hora_entrada,r.hora_salida,r.personal_carga,r.personal_piso,r.trasbordo,r.uso_elevador,r.tiempo_carga, r.horas_trabajadas,
				r.personal,r.tareas_realizadas,r.materiales,r.detalle,r.transporte,r.matricula,r.remolque,r.nombre,r.habilitacion,r.hora_habilitacion,
				r.factura,r.empresa,r.fecha,r.estado,r.estado_facturacion,r.sector,r.pap_ing,r.pap_frac_ing,r.pap_x_erro,r.proveedor,r.stock,r.cbm,r.tonelada,
				r.tipo, sum(cr.monto_personalizado) as total_costos
				FROM remito r
				LEFT JOIN costo_remito cr on r.numero=cr.id_remito where estado_facturacion <> 'FACTURADO' group by r.numero, r.tipo ORDER BY r.numero DESC"


		' For a NULL estado_facturacion the <> 'FACTURADO' test is unknown, so notes with no
		' billing state are not listed either.
		da.SelectCommand = command

		da.Fill(dataset, "consulta")

		If dataset.Tables("consulta").Rows.Count > 0 Then

			For i = 0 To dataset.Tables("consulta").Rows.Count - 1

				Dim remito As New Remito


				' Same Id rule as the other list methods.
				If dataset.Tables("consulta").Rows(i)("numero") = 0 Then
					remito.Id = dataset.Tables("consulta").Rows(i)("id")
				Else
					remito.Id = dataset.Tables("consulta").Rows(i)("numero")
				End If

				remito.Folio = dataset.Tables("consulta").Rows(i)("folio")
				remito.Bultos = dataset.Tables("consulta").Rows(i)("bultos")
				remito.Cont = dataset.Tables("consulta").Rows(i)("cont")
				remito.Descripcion = dataset.Tables("consulta").Rows(i)("descripcion")
				remito.Destino = dataset.Tables("consulta").Rows(i)("destino")
				remito.Detalle = dataset.Tables("consulta").Rows(i)("detalle")
				remito.Domicilio = dataset.Tables("consulta").Rows(i)("domicilio")
				remito.Dua = dataset.Tables("consulta").Rows(i)("dua")
				remito.Fecha = dataset.Tables("consulta").Rows(i)("fecha")
				remito.Habilitacion = dataset.Tables("consulta").Rows(i)("habilitacion")
				remito.HoraEntrada = dataset.Tables("consulta").Rows(i)("hora_entrada")
				remito.HoraHabilitacion = dataset.Tables("consulta").Rows(i)("hora_habilitacion")
				remito.HoraSalida = dataset.Tables("consulta").Rows(i)("hora_salida")
				remito.HorasTrabajadas = dataset.Tables("consulta").Rows(i)("horas_trabajadas")
				remito.Materiales = dataset.Tables("consulta").Rows(i)("materiales")
				remito.Matricula = dataset.Tables("consulta").Rows(i)("matricula")
				remito.Nombre = dataset.Tables("consulta").Rows(i)("nombre")
				remito.Personal = dataset.Tables("consulta").Rows(i)("personal")
				remito.PersonalCarga = dataset.Tables("consulta").Rows(i)("personal_carga")
				remito.PersonalPiso = dataset.Tables("consulta").Rows(i)("personal_piso")
				remito.Psto = dataset.Tables("consulta").Rows(i)("psto")
				remito.Referencia = dataset.Tables("consulta").Rows(i)("referencia")
				remito.Remolque = dataset.Tables("consulta").Rows(i)("remolque")
				remito.Sres = dataset.Tables("consulta").Rows(i)("sres")
				remito.TareasRealizadas = dataset.Tables("consulta").Rows(i)("tareas_realizadas")
				remito.TiempoCarga = dataset.Tables("consulta").Rows(i)("tiempo_carga")
				remito.Transporte = dataset.Tables("consulta").Rows(i)("transporte")
				remito.Trasbordo = dataset.Tables("consulta").Rows(i)("trasbordo")
				remito.Unidades = dataset.Tables("consulta").Rows(i)("unidades")
				remito.UsoElevador = dataset.Tables("consulta").Rows(i)("uso_elevador")
				remito.Valor = dataset.Tables("consulta").Rows(i)("valor")
				remito.Factura = dataset.Tables("consulta").Rows(i)("factura")
				remito.Empresa = dataset.Tables("consulta").Rows(i)("empresa")
				remito.Sector = dataset.Tables("consulta").Rows(i)("sector")
				remito.PapIng = dataset.Tables("consulta").Rows(i)("pap_ing")
				remito.PapFracIng = dataset.Tables("consulta").Rows(i)("pap_frac_ing")
				remito.PapXErro = dataset.Tables("consulta").Rows(i)("pap_x_erro")
				remito.Proveedor = dataset.Tables("consulta").Rows(i)("proveedor")
				remito.Stock = dataset.Tables("consulta").Rows(i)("stock")
				remito.Cbm = dataset.Tables("consulta").Rows(i)("cbm")
				remito.Tonelada = dataset.Tables("consulta").Rows(i)("tonelada")
				remito.Tipo = dataset.Tables("consulta").Rows(i)("tipo")
				remito.Mes = dataset.Tables("consulta").Rows(i)("mes")
				remito.Kilos = dataset.Tables("consulta").Rows(i)("kilos")

				' The sum is NULL for a note without cost rows. When reading or assigning the
				' value fails, the Catch sets the total to 0.
				Try
					remito.TotalCostos = dataset.Tables("consulta").Rows(i)("total_costos")
				Catch ex As Exception
					remito.TotalCostos = 0

				End Try


				listado.Add(remito)
			Next
		End If

		Return listado

	End Function

	''' <summary>
	''' Deletes the note with this numero and tipo. A note of another tipo with the same number is
	''' kept, and this statement leaves costo_remito untouched.
	''' </summary>
	Public Sub eliminarRemito(numero As Integer, tipo As String)

        dataset.Reset()

        command.Connection = connGlobal

        command.CommandText = " delete from remito where numero=@numero and tipo=@tipo"

        command.Parameters.Clear()
        agregarParametro("@numero", numero)
        agregarParametro("@tipo", tipo)

        da.SelectCommand = command

        ' The delete is executed by this Fill.
        da.Fill(dataset, "remito")

        conn.Close()

    End Sub

    ''' <summary>
    ''' Loads one note by its number into a Remito, cost sum included. tipo plays no part in the
    ''' lookup.
    ''' </summary>
    Public Function obtenerRemitoPorId(numero As String, filtrarEstado As Boolean)

        Dim remito As New Remito

        Dim bandera As Boolean = False

        Dim filtro As String = ""

        ' With filtrarEstado set, the first query skips notes marked FACTURADO.
        If filtrarEstado Then
            filtro = " and estado_facturacion <> 'FACTURADO' "
        End If

        dataset.Reset()

        command.Connection = connGlobal

        ' When several tipos share the number, grouping by numero and tipo gives one row for each,
        ' and only Rows(0) is read below.
        command.CommandText = "SELECT r.kilos,r.mes,r.id,r.numero,r.folio,r.sres,r.domicilio,r.destino,r.bultos,r.unidades,r.descripcion,r.dua,r.valor,r.cont,r.referencia,
				r.psto,r.hora_entrada,r.hora_salida,r.personal_carga,r.personal_piso,r.trasbordo,r.uso_elevador,r.tiempo_carga, r.horas_trabajadas,
				r.personal,r.tareas_realizadas,r.materiales,r.detalle,r.transporte,r.matricula,r.remolque,r.nombre,r.habilitacion,r.hora_habilitacion,
				r.factura,r.empresa,r.fecha,r.estado,r.estado_facturacion,r.sector,r.pap_ing,r.pap_frac_ing,r.pap_x_erro,r.proveedor,r.stock,r.cbm,r.tonelada,
				r.tipo, sum(cr.monto_personalizado) as total_costos
				FROM remito r LEFT JOIN costo_remito cr on r.numero=cr.id_remito where r.numero=@numero" + filtro + " group by r.numero, r.tipo ORDER BY r.numero DESC"

        command.Parameters.Clear()
        agregarParametro("@numero", numero)

        da.SelectCommand = command

        da.Fill(dataset, "consulta")

        ' If the first query returns nothing, for instance because the filter removed a FACTURADO
        ' note, the plain query below runs with the same @numero and no filter. A billed note is
        ' therefore still returned, just without a cost sum.
        If dataset.Tables("consulta").Rows.Count > 0 Then
            bandera = True

        Else
            command.CommandText = "select * from remito where numero=@numero"
            da.SelectCommand = command

            da.Fill(dataset, "consulta")

            If dataset.Tables("consulta").Rows.Count > 0 Then
                bandera = True
            End If
        End If

        conn.Close()

        ' When neither query finds the number, the method returns a new Remito with nothing read
        ' into it, and the caller gets no other signal of the miss.
        If bandera Then
            ' Id is always numero here, without the fallback to id that the list methods use.
            remito.Id = dataset.Tables("consulta").Rows(0)("numero")
            remito.Folio = dataset.Tables("consulta").Rows(0)("folio")
            remito.Bultos = dataset.Tables("consulta").Rows(0)("bultos")
            remito.Cont = dataset.Tables("consulta").Rows(0)("cont")
            remito.Descripcion = dataset.Tables("consulta").Rows(0)("descripcion")
            remito.Destino = dataset.Tables("consulta").Rows(0)("destino")
            remito.Detalle = dataset.Tables("consulta").Rows(0)("detalle")
            remito.Domicilio = dataset.Tables("consulta").Rows(0)("domicilio")
            remito.Dua = dataset.Tables("consulta").Rows(0)("dua")
            remito.Fecha = dataset.Tables("consulta").Rows(0)("fecha")
            remito.Habilitacion = dataset.Tables("consulta").Rows(0)("habilitacion")
            remito.HoraEntrada = dataset.Tables("consulta").Rows(0)("hora_entrada")
            remito.HoraHabilitacion = dataset.Tables("consulta").Rows(0)("hora_habilitacion")
            remito.HoraSalida = dataset.Tables("consulta").Rows(0)("hora_salida")
            remito.HorasTrabajadas = dataset.Tables("consulta").Rows(0)("horas_trabajadas")
            remito.Materiales = dataset.Tables("consulta").Rows(0)("materiales")
            remito.Matricula = dataset.Tables("consulta").Rows(0)("matricula")
            remito.Nombre = dataset.Tables("consulta").Rows(0)("nombre")
            remito.Personal = dataset.Tables("consulta").Rows(0)("personal")
            remito.PersonalCarga = dataset.Tables("consulta").Rows(0)("personal_carga")
            remito.PersonalPiso = dataset.Tables("consulta").Rows(0)("personal_piso")
            remito.Psto = dataset.Tables("consulta").Rows(0)("psto")
            remito.Referencia = dataset.Tables("consulta").Rows(0)("referencia")
            remito.Remolque = dataset.Tables("consulta").Rows(0)("remolque")
            remito.Sres = dataset.Tables("consulta").Rows(0)("sres")
            remito.TareasRealizadas = dataset.Tables("consulta").Rows(0)("tareas_realizadas")
            remito.TiempoCarga = dataset.Tables("consulta").Rows(0)("tiempo_carga")
            remito.Transporte = dataset.Tables("consulta").Rows(0)("transporte")
            remito.Trasbordo = dataset.Tables("consulta").Rows(0)("trasbordo")
            remito.Unidades = dataset.Tables("consulta").Rows(0)("unidades")
            remito.UsoElevador = dataset.Tables("consulta").Rows(0)("uso_elevador")
            remito.Valor = dataset.Tables("consulta").Rows(0)("valor")
            remito.Factura = dataset.Tables("consulta").Rows(0)("factura")
            remito.Empresa = dataset.Tables("consulta").Rows(0)("empresa")
            ' Unlike the list methods, this method reads both estado and estado_facturacion.
            remito.Estado = dataset.Tables("consulta").Rows(0)("estado")
            remito.Sector = dataset.Tables("consulta").Rows(0)("sector")
            remito.PapIng = dataset.Tables("consulta").Rows(0)("pap_ing")
            remito.PapFracIng = dataset.Tables("consulta").Rows(0)("pap_frac_ing")
            remito.PapXErro = dataset.Tables("consulta").Rows(0)("pap_x_erro")
            remito.Proveedor = dataset.Tables("consulta").Rows(0)("proveedor")
            remito.Stock = dataset.Tables("consulta").Rows(0)("stock")
            remito.Cbm = dataset.Tables("consulta").Rows(0)("cbm")
            remito.Tonelada = dataset.Tables("consulta").Rows(0)("tonelada")
            remito.Tipo = dataset.Tables("consulta").Rows(0)("tipo")
            remito.Folio = dataset.Tables("consulta").Rows(0)("folio")
            remito.EstadoFacturacion = dataset.Tables("consulta").Rows(0)("estado_facturacion")
            remito.Mes = dataset.Tables("consulta").Rows(0)("mes")
            remito.Kilos = dataset.Tables("consulta").Rows(0)("kilos")


            ' A row from the fallback query carries no cost sum, and a note without cost rows sums
            ' to NULL. In either case, when reading the value fails, the total becomes 0.
            Try
                remito.TotalCostos = dataset.Tables("consulta").Rows(0)("total_costos")

            Catch ex As Exception
				remito.TotalCostos = 0

			End Try

        End If


        Return remito


    End Function

    ''' <summary>
    ''' Searches the column named by columna, quoted through nombreColumna. The search is limited
    ''' to notes not marked 'FACTURADO'.
    ''' </summary>
    Public Function obtenerRemitosPorValor(columna As String, valor As String)


        dataset.Reset()
        Dim listado As New List(Of Remito)
        Dim operador As String = ""

        ' Only the exact text sres gives a prefix LIKE, so sres with Ac searches LIKE 'Ac%'.
        ' r.sres, or any other column name, is compared with =.
        If columna = "sres" Then
            operador = "like"
            valor = valor & "%"
        Else
            operador = "="
        End If

        command.Connection = connGlobal

        ' The column name is inserted into the text only after quoting, so r.numero appears as
        ' `r`.`numero`. The value itself stays a bound parameter.
        command.CommandText = "Select r.kilos,r.mes,r.id,r.numero,r.folio,r.sres,r.domicilio,r.destino,r.bultos,r.unidades,r.descripcion,r.dua,r.valor,r.cont,r.referencia,
		              r.psto, r.hora_entrada, r.hora_salida, r.personal_carga, r.personal_piso, r.trasbordo, r.uso_elevador, r.tiempo_carga, r.horas_trabajadas,
				r.personal, r.tareas_realizadas, r.materiales, r.detalle, r.transporte, r.matricula, r.remolque, r.nombre, r.habilitacion, r.hora_habilitacion,
				r.factura, r.empresa, r.fecha, r.estado, r.estado_facturacion, r.sector, r.pap_ing, r.pap_frac_ing, r.pap_x_erro, r.proveedor, r.stock, r.cbm, r.tonelada,
				r.tipo, sum(cr.monto_personalizado) as total_costos
				From remito r LEFT JOIN costo_remito cr on r.numero = cr.id_remito where " + nombreColumna(columna) + " " + operador + " @valor 
				and estado_facturacion <> 'FACTURADO' group by r.numero, r.tipo ORDER BY r.numero DESC"

        command.Parameters.Clear()
        agregarParametro("@valor", valor)

        da.SelectCommand = command

        da.Fill(dataset, "consulta")

        If dataset.Tables("consulta").Rows.Count > 0 Then

            For i = 0 To dataset.Tables("consulta").Rows.Count - 1

                Dim remito As New Remito


                ' Same Id rule as the other list methods.
                If dataset.Tables("consulta").Rows(i)("numero") = 0 Then
                    remito.Id = dataset.Tables("consulta").Rows(i)("id")
                Else
                    remito.Id = dataset.Tables("consulta").Rows(i)("numero")
                End If

                remito.Folio = dataset.Tables("consulta").Rows(i)("folio")
                remito.Bultos = dataset.Tables("consulta").Rows(i)("bultos")
                remito.Cont = dataset.Tables("consulta").Rows(i)("cont")
                remito.Descripcion = dataset.Tables("consulta").Rows(i)("descripcion")
                remito.Destino = dataset.Tables("consulta").Rows(i)("destino")
                remito.Detalle = dataset.Tables("consulta").Rows(i)("detalle")
                remito.Domicilio = dataset.Tables("consulta").Rows(i)("domicilio")
                remito.Dua = dataset.Tables("consulta").Rows(i)("dua")
                remito.Fecha = dataset.Tables("consulta").Rows(i)("fecha")
                remito.Habilitacion = dataset.Tables("consulta").Rows(i)("habilitacion")
                remito.HoraEntrada = dataset.Tables("consulta").Rows(i)("hora_entrada")
                remito.HoraHabilitacion = dataset.Tables("consulta").Rows(i)("hora_habilitacion")
                remito.HoraSalida = dataset.Tables("consulta").Rows(i)("hora_salida")
                remito.HorasTrabajadas = dataset.Tables("consulta").Rows(i)("horas_trabajadas")
                remito.Materiales = dataset.Tables("consulta").Rows(i)("materiales")
                remito.Matricula = dataset.Tables("consulta").Rows(i)("matricula")
                remito.Nombre = dataset.Tables("consulta").Rows(i)("nombre")
                remito.Personal = dataset.Tables("consulta").Rows(i)("personal")
                remito.PersonalCarga = dataset.Tables("consulta").Rows(i)("personal_carga")
                remito.PersonalPiso = dataset.Tables("consulta").Rows(i)("personal_piso")
                remito.Psto = dataset.Tables("consulta").Rows(i)("psto")
                remito.Referencia = dataset.Tables("consulta").Rows(i)("referencia")
                remito.Remolque = dataset.Tables("consulta").Rows(i)("remolque")
                remito.Sres = dataset.Tables("consulta").Rows(i)("sres")
                remito.TareasRealizadas = dataset.Tables("consulta").Rows(i)("tareas_realizadas")
                remito.TiempoCarga = dataset.Tables("consulta").Rows(i)("tiempo_carga")
                remito.Transporte = dataset.Tables("consulta").Rows(i)("transporte")
                remito.Trasbordo = dataset.Tables("consulta").Rows(i)("trasbordo")
                remito.Unidades = dataset.Tables("consulta").Rows(i)("unidades")
                remito.UsoElevador = dataset.Tables("consulta").Rows(i)("uso_elevador")
                remito.Valor = dataset.Tables("consulta").Rows(i)("valor")
                remito.Factura = dataset.Tables("consulta").Rows(i)("factura")
                remito.Empresa = dataset.Tables("consulta").Rows(i)("empresa")
                remito.Sector = dataset.Tables("consulta").Rows(i)("sector")
                remito.PapIng = dataset.Tables("consulta").Rows(i)("pap_ing")
                remito.PapFracIng = dataset.Tables("consulta").Rows(i)("pap_frac_ing")
                remito.PapXErro = dataset.Tables("consulta").Rows(i)("pap_x_erro")
                remito.Proveedor = dataset.Tables("consulta").Rows(i)("proveedor")
                remito.Stock = dataset.Tables("consulta").Rows(i)("stock")
                remito.Cbm = dataset.Tables("consulta").Rows(i)("cbm")
                remito.Tonelada = dataset.Tables("consulta").Rows(i)("tonelada")
                remito.Tipo = dataset.Tables("consulta").Rows(i)("tipo")
                ' EstadoFacturacion is read here. Because of the filter it can hold any value
                ' except FACTURADO.
                remito.EstadoFacturacion = dataset.Tables("consulta").Rows(i)("estado_facturacion")
                remito.Mes = dataset.Tables("consulta").Rows(i)("mes")
                remito.Kilos = dataset.Tables("consulta").Rows(i)("kilos")


                ' A missing cost sum becomes 0, as in obtenerRemitosFacturacion.
                Try
                    remito.TotalCostos = dataset.Tables("consulta").Rows(i)("total_costos")
                Catch ex As Exception
                    remito.TotalCostos = 0

                End Try

                listado.Add(remito)
            Next
        End If

        Return listado

    End Function

    ''' <summary>
    ''' Sets estado on the note whose numero equals remito.Id and whose tipo is remito.Tipo. Id must
    ''' therefore hold the note's number, as the read methods set it.
    ''' </summary>
    Public Sub actualizarEstado(remito As Remito)

        dataset.Reset()

        command.Connection = connGlobal

        ' A note of another tipo with the same number is not changed. When no row matches, the
        ' update changes nothing and raises no error.
        command.CommandText = "update remito set estado=@estado where numero =@numero and tipo=@tipo"

        command.Parameters.Clear()
        agregarParametro("@estado", remito.Estado)
        agregarParametro("@numero", remito.Id)
        agregarParametro("@tipo", remito.Tipo)

        da.SelectCommand = command

        ' The update runs as this Fill executes, and the provisorio table stays empty.
        da.Fill(dataset, "provisorio")

        dataset.Reset()

        conn.Close()

    End Sub

    ''' <summary>
    ''' Marks the note as FACTURADO. No method in this class sets any other value, so after this
    ''' call obtenerRemitosFacturacion and obtenerRemitosPorValor no longer list the note.
    ''' </summary>
    Public Sub actualizarEstadoFacturacion(remito As Remito)

        dataset.Reset()

        command.Connection = connGlobal

        ' The number is taken from Id and matched with the tipo, as in actualizarEstado.
        command.CommandText = "update remito set estado_facturacion='FACTURADO' where numero =@numero and tipo=@tipo"

        command.Parameters.Clear()
        agregarParametro("@numero", remito.Id)
        agregarParametro("@tipo", remito.Tipo)

        da.SelectCommand = command

        ' The update is executed by this Fill, and the remito table gets no rows from it.
        da.Fill(dataset, "remito")

        dataset.Reset()

        conn.Close()

    End Sub

    ''' <summary>
    ''' Changes only the factura column of the note whose numero equals remito.Id and whose tipo is
    ''' remito.Tipo. Every other column is left unchanged.
    ''' </summary>
    Public Sub modificarFacturaRemito(remito As Remito)

        dataset.Reset()

        command.Connection = connGlobal

        command.CommandText = "update remito set factura=@factura where numero =@numero and tipo=@tipo"

        command.Parameters.Clear()
        ' A Nothing Factura is bound as an empty string, so the column is set to empty text rather
        ' than NULL.
        agregarParametro("@factura", remito.Factura)
        agregarParametro("@numero", remito.Id)
        agregarParametro("@tipo", remito.Tipo)

        da.SelectCommand = command

        ' The update runs as this Fill executes. A note whose number and tipo match nothing is
        ' silently left as it was.
        da.Fill(dataset, "remito")

        dataset.Reset()

        conn.Close()

    End Sub

End Class
