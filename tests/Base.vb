Imports System.Configuration
Imports System.Reflection
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's own settings and connection on emptied tables, and an
''' answer for the message boxes that the forms show.
''' </summary>
Module Base

    ''' <summary>
    ''' Connects as the start does, with the settings of the program's config but on the tests' own
    ''' database, and empties every table but the schema's canon cost.
    ''' </summary>
    Sub Reiniciar()
        ' frmListaRemitos leaves its culture on the thread; each test starts from the machine's.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InstalledUICulture
        Dim config = ConfigurationManager.OpenExeConfiguration(GetType(pConexion).Assembly.Location)
        servidor = New MySqlConnectionStringBuilder(config.AppSettings.Settings("servidor").Value) With {.Database = "ixratec_pruebas"}.ConnectionString
        remotoLocal = config.AppSettings.Settings("remotoLocal").Value
        Call New pConexion().ConectarBase()
        Ejecutar("delete from remito; delete from costo_remito; delete from cliente; delete from expiracion; delete from costos_adicionales where codigo<>'625'")
        esModificacion = False
    End Sub

    ''' <summary>
    ''' Saves a note through pRemito and returns its number.
    ''' </summary>
    Function NuevoRemito(tipo As String, sres As String, Optional numero As String = Nothing, Optional fecha As Date = Nothing) As Integer
        Dim r As New Remito With {.Tipo = tipo, .Sres = sres, .Numero = numero, .Fecha = If(fecha = Nothing, Date.Today, fecha), .Referencia = "REF-" & sres, .Empresa = "ZF " & sres}
        Return New pRemito().ingresarRemito(r)
    End Function

    ''' <summary>
    ''' Adds a cost line to a note through pCostoRemito.
    ''' </summary>
    Sub NuevoCostoRemito(numero As Integer, idCosto As Integer, monto As String)
        Call New pCostoRemito().ingresarCostoRemito(numero, New List(Of CostoRemito) From {New CostoRemito With {.IdCosto = idCosto, .MontoReal = monto}})
    End Sub

    ''' <summary>
    ''' A control of the form by its name, for the forms that keep theirs private.
    ''' </summary>
    Function Ctl(Of T As Control)(frm As Form, nombre As String) As T
        Return CType(frm.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>
    ''' The cells of one column of a grid, as text.
    ''' </summary>
    Function Columna(grilla As DataGridView, cual As Object) As String()
        Return Enumerable.Range(0, grilla.RowCount).Select(Function(i) Convert.ToString(grilla.Rows(i).Cells(cual).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Runs escribir and returns the one new file of the working folder whose name is like patron.
    ''' </summary>
    Function ArchivoNuevo(escribir As Action, patron As String) As String
        Dim antes = Directory.GetFiles(Environment.CurrentDirectory)
        escribir()
        Return Directory.GetFiles(Environment.CurrentDirectory).Except(antes).Single(Function(f) f Like patron)
    End Function

    Function TextoPdf(pdf As String) As String
        Return Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
    End Function

    Function Ejecutar(sql As String, ParamArray valores() As Object) As Object
        Using cmd As New MySqlCommand(sql, connGlobal)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Adds a cost and returns its id.
    ''' </summary>
    Function NuevoCosto(codigo As String, descripcion As String, ordinal As Integer, Optional costo As Double = 0) As Integer
        Return Ejecutar("insert into costos_adicionales (codigo,descripcion,costo,ordinal) values (@p0,@p1,@p2,@p3); select last_insert_id()", codigo, descripcion, costo, ordinal)
    End Function

    ''' <summary>
    ''' A private event handler of the form, run as its event runs it.
    ''' </summary>
    Function Manejador(frm As Form, nombre As String, Optional e As EventArgs = Nothing) As Action
        Return Sub() frm.GetType().GetMethod(nombre, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {Nothing, If(e, EventArgs.Empty)})
    End Function

    ''' <summary>
    ''' Runs accion, answering each message box it shows with respuesta, and returns their texts.
    ''' </summary>
    Function Mensajes(accion As Action, Optional respuesta As DialogResult = DialogResult.OK) As List(Of String)
        Dim textos As New List(Of String)
        Dim vistos As New HashSet(Of Form)
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.GetType().Name = "MessageBoxForm" AndAlso vistos.Add(f) Then
                                           textos.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                                           f.DialogResult = respuesta
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Dispose()
        End Try
        Return textos
    End Function

End Module
