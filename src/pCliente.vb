Imports MySql.Data.MySqlClient

''' <summary>
''' Data access for the cliente table. All methods share one command, adapter and dataset, so each
''' call clears the parameters and resets the dataset before reuse. Text fields are sent as "" when
''' Nothing, since their columns take no NULL.
''' </summary>
Public Class pCliente

    ''' <summary>
    ''' The whole instance shares one command, and each method sets its connection, text and
    ''' parameters again; a call must finish before the next one rebuilds the command.
    ''' </summary>
    Private command As New MySqlCommand
    Private da As New MySqlDataAdapter
    ''' <summary>
    ''' The readers build their Cliente objects from this dataset before returning, so the next
    ''' call's Reset does not affect lists already handed out.
    ''' </summary>
    Private dataset As New DataSet

    ''' <summary>
    ''' Clients whose name starts with nombre, by name; an empty nombre lists them all.
    ''' </summary>
    Public Function ListarClientes(nombre As String)
        ' Reset first, because otherwise Fill would add these rows to the table left by an earlier
        ' call.
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select * from cliente where nombre like @nombre order by nombre"
        ' The pattern is sent as a parameter, but a % or _ inside nombre still works as a LIKE
        ' wildcard. Example: "Ma" becomes "Ma%" and finds "Maria" and "Mar"; "" becomes "%" and
        ' finds every client.
        command.Parameters.AddWithValue("@nombre", nombre & "%")
        da.SelectCommand = command
        da.Fill(dataset, "cliente")
        Dim lista As New List(Of Cliente)
        Dim c As Cliente
        ' With no rows, Count - 1 is -1, so the loop never runs and the list comes back empty.
        For i = 0 To dataset.Tables("cliente").Rows.Count - 1
            ' Cells are read by column name and converted implicitly to the constructor's String
            ' and Boolean parameters; a NULL cell would not convert and would throw.
            c = New Cliente(dataset.Tables("cliente").Rows(i)("nombre"), dataset.Tables("cliente").Rows(i)("direccion"), dataset.Tables("cliente").Rows(i)("telefono"),
                            dataset.Tables("cliente").Rows(i)("mail"), dataset.Tables("cliente").Rows(i)("mail_recibo"), dataset.Tables("cliente").Rows(i)("mensaje"),
                            dataset.Tables("cliente").Rows(i)("km"), dataset.Tables("cliente").Rows(i)("dir_doc"), dataset.Tables("cliente").Rows(i)("ciudad"),
                            dataset.Tables("cliente").Rows(i)("cod_alma"), dataset.Tables("cliente").Rows(i)("alma_cotizado"), dataset.Tables("cliente").Rows(i)("seguro_cotizado"),
                            dataset.Tables("cliente").Rows(i)("importe_canon"), dataset.Tables("cliente").Rows(i)("almacenamiento"), dataset.Tables("cliente").Rows(i)("canon"))
            ' Set apart because the constructor has no id parameter.
            c.propId = dataset.Tables("cliente").Rows(i)("id")
            lista.Add(c)
        Next
        ' The function is declared without As, so it returns Object; at run time callers receive a
        ' List(Of Cliente).
        Return lista
    End Function

    ''' <summary>
    ''' The client of exactly that name, or Nothing.
    ''' </summary>
    Public Function obtenerCliente(nombre As String)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select * from cliente where nombre=@nombre"
        ' This is an exact match with =, with no wildcard added, unlike ListarClientes.
        command.Parameters.AddWithValue("@nombre", nombre)
        da.SelectCommand = command
        da.Fill(dataset, "cliente")
        ' Starting at Nothing means that when no row matches, the function returns Nothing.
        Dim c As Cliente = Nothing
        ' If several rows have this name, each pass replaces c, so the last row in the server's
        ' order is returned.
        For i = 0 To dataset.Tables("cliente").Rows.Count - 1
            c = New Cliente(dataset.Tables("cliente").Rows(i)("nombre"), dataset.Tables("cliente").Rows(i)("direccion"), dataset.Tables("cliente").Rows(i)("telefono"),
                            dataset.Tables("cliente").Rows(i)("mail"), dataset.Tables("cliente").Rows(i)("mail_recibo"), dataset.Tables("cliente").Rows(i)("mensaje"),
                            dataset.Tables("cliente").Rows(i)("km"), dataset.Tables("cliente").Rows(i)("dir_doc"), dataset.Tables("cliente").Rows(i)("ciudad"),
                            dataset.Tables("cliente").Rows(i)("cod_alma"), dataset.Tables("cliente").Rows(i)("alma_cotizado"), dataset.Tables("cliente").Rows(i)("seguro_cotizado"),
                            dataset.Tables("cliente").Rows(i)("importe_canon"), dataset.Tables("cliente").Rows(i)("almacenamiento"), dataset.Tables("cliente").Rows(i)("canon"))
            c.propId = dataset.Tables("cliente").Rows(i)("id")
        Next
        Return c
    End Function

    ''' <summary>
    ''' ALMACENAJE gives the clients with storage set, CANON those with canon set, by name.
    ''' </summary>
    Public Function obtenerClientePorTipoRemito(tipo As String)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        ' Only the exact text CANON selects canon clients; ALMACENAJE, and any other text
        ' including an empty one, goes to the storage query.
        If tipo = "CANON" Then
            command.CommandText = "select * from cliente where canon=1 order by nombre"
        Else
            command.CommandText = "select * from cliente where almacenamiento=1 order by nombre"
        End If
        da.SelectCommand = command
        da.Fill(dataset, "cliente")
        Dim lista As New List(Of Cliente)
        Dim c As Cliente
        For i = 0 To dataset.Tables("cliente").Rows.Count - 1
            c = New Cliente(dataset.Tables("cliente").Rows(i)("nombre"), dataset.Tables("cliente").Rows(i)("direccion"), dataset.Tables("cliente").Rows(i)("telefono"),
                            dataset.Tables("cliente").Rows(i)("mail"), dataset.Tables("cliente").Rows(i)("mail_recibo"), dataset.Tables("cliente").Rows(i)("mensaje"),
                            dataset.Tables("cliente").Rows(i)("km"), dataset.Tables("cliente").Rows(i)("dir_doc"), dataset.Tables("cliente").Rows(i)("ciudad"),
                            dataset.Tables("cliente").Rows(i)("cod_alma"), dataset.Tables("cliente").Rows(i)("alma_cotizado"), dataset.Tables("cliente").Rows(i)("seguro_cotizado"),
                            dataset.Tables("cliente").Rows(i)("importe_canon"), dataset.Tables("cliente").Rows(i)("almacenamiento"), dataset.Tables("cliente").Rows(i)("canon"))
            c.propId = dataset.Tables("cliente").Rows(i)("id")
            lista.Add(c)
        Next
        Return lista
    End Function

    ''' <summary>
    ''' The new row's id is not read back, so c.propId keeps whatever it had before.
    ''' </summary>
    Public Sub ingresarCliente(c As Cliente)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "insert into cliente (nombre,direccion,telefono,mail,mail_recibo,mensaje,km,dir_doc,ciudad,cod_alma,alma_cotizado,seguro_cotizado,importe_canon,almacenamiento,canon) " &
                "values (@nombre,@direccion,@telefono,@mail,@mail_recibo,@mensaje,@km,@dir_doc,@ciudad,@cod_alma,@alma_cotizado,@seguro_cotizado,@importe_canon,@almacenamiento,@canon)"
        command.Parameters.AddWithValue("@nombre", "" & c.propNombre)
        command.Parameters.AddWithValue("@direccion", "" & c.propDireccion)
        command.Parameters.AddWithValue("@telefono", "" & c.propTelefono)
        command.Parameters.AddWithValue("@mail", "" & c.propMail)
        command.Parameters.AddWithValue("@mail_recibo", "" & c.propMailRecibo)
        command.Parameters.AddWithValue("@mensaje", "" & c.propMensaje)
        command.Parameters.AddWithValue("@km", "" & c.propKm)
        command.Parameters.AddWithValue("@dir_doc", "" & c.propDirDoc)
        command.Parameters.AddWithValue("@ciudad", "" & c.Ciudad)
        command.Parameters.AddWithValue("@cod_alma", "" & c.CodigoAlma)
        command.Parameters.AddWithValue("@alma_cotizado", "" & c.AlmaCotizado)
        command.Parameters.AddWithValue("@seguro_cotizado", "" & c.SeguroCotizado)
        command.Parameters.AddWithValue("@importe_canon", "" & c.ImporteCanon)
        ' The flags are passed as Booleans, without the "" prefix that the texts get.
        command.Parameters.AddWithValue("@almacenamiento", c.Almacenamiento)
        command.Parameters.AddWithValue("@canon", c.Canon)
        da.SelectCommand = command
        ' Fill only runs the statement: an insert, update or delete fills no table.
        da.Fill(dataset, "cliente")
        ' This Reset leaves the dataset empty after the write; each method also resets it on
        ' entry.
        dataset.Reset()
    End Sub

    ''' <summary>
    ''' The id chooses the row and c supplies every column, so each text left Nothing in c is
    ''' written as an empty string and a False flag clears that flag; there is no partial update.
    ''' </summary>
    Public Sub modificarCliente(id As Integer, c As Cliente)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "update cliente set nombre=@nombre,direccion=@direccion,telefono=@telefono,mail=@mail,mail_recibo=@mail_recibo,mensaje=@mensaje,km=@km," &
                "dir_doc=@dir_doc,ciudad=@ciudad,cod_alma=@cod_alma,alma_cotizado=@alma_cotizado,seguro_cotizado=@seguro_cotizado,importe_canon=@importe_canon," &
                "almacenamiento=@almacenamiento,canon=@canon where id=@id"
        command.Parameters.AddWithValue("@nombre", "" & c.propNombre)
        command.Parameters.AddWithValue("@direccion", "" & c.propDireccion)
        command.Parameters.AddWithValue("@telefono", "" & c.propTelefono)
        command.Parameters.AddWithValue("@mail", "" & c.propMail)
        command.Parameters.AddWithValue("@mail_recibo", "" & c.propMailRecibo)
        command.Parameters.AddWithValue("@mensaje", "" & c.propMensaje)
        command.Parameters.AddWithValue("@km", "" & c.propKm)
        command.Parameters.AddWithValue("@dir_doc", "" & c.propDirDoc)
        command.Parameters.AddWithValue("@ciudad", "" & c.Ciudad)
        command.Parameters.AddWithValue("@cod_alma", "" & c.CodigoAlma)
        command.Parameters.AddWithValue("@alma_cotizado", "" & c.AlmaCotizado)
        command.Parameters.AddWithValue("@seguro_cotizado", "" & c.SeguroCotizado)
        command.Parameters.AddWithValue("@importe_canon", "" & c.ImporteCanon)
        command.Parameters.AddWithValue("@almacenamiento", c.Almacenamiento)
        command.Parameters.AddWithValue("@canon", c.Canon)
        ' The parameters are bound by name, so the order of these AddWithValue calls does not have
        ' to follow the SQL text.
        command.Parameters.AddWithValue("@id", id)
        da.SelectCommand = command
        da.Fill(dataset, "cliente")
        dataset.Reset()
    End Sub

    ''' <summary>
    ''' True when the delete ran, False when the server refused it.
    ''' </summary>
    Public Function eliminarCliente(id As Integer)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "delete from cliente where id=@id"
        command.Parameters.AddWithValue("@id", id)
        da.SelectCommand = command
        Try
            ' A delete that matches no row is not an error, so an unknown id still returns True.
            da.Fill(dataset, "cliente")
            dataset.Reset()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
