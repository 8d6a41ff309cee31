Imports MySql.Data.MySqlClient

''' <summary>
''' Data access for the cliente table. As in pRemito, every method shares one command, adapter and
''' DataSet on connGlobal, clearing the parameters and resetting the DataSet before it runs.
''' </summary>
Public Class pCliente

    Dim command As New MySqlCommand
    Dim da As New MySqlDataAdapter
    Dim dataset As New DataSet

    Private Function consultar(sentencia As String, ParamArray valores() As Object) As List(Of Cliente)
        dataset.Reset()
        command.Connection = connGlobal
        command.CommandText = sentencia
        command.Parameters.Clear()
        For i = 0 To valores.Length - 1
            command.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        da.SelectCommand = command
        da.Fill(dataset, "cliente")

        Dim lista As New List(Of Cliente)
        ' An insert, update or delete fills no table.
        If Not dataset.Tables.Contains("cliente") Then Return lista
        For Each fila As DataRow In dataset.Tables("cliente").Rows
            Dim c As New Cliente(fila("nombre"), fila("direccion"), fila("telefono"), fila("mail"), fila("mail_recibo"), fila("mensaje"), fila("km"), fila("dir_doc"), fila("ciudad"), fila("cod_alma"), fila("alma_cotizado"), fila("seguro_cotizado"), fila("importe_canon"), fila("almacenamiento"), fila("canon"))
            c.propId = fila("id")
            lista.Add(c)
        Next
        dataset.Reset()
        Return lista
    End Function

    ''' <summary>
    ''' Clients whose name starts with nombre, by name; an empty nombre lists them all.
    ''' </summary>
    Public Function ListarClientes(nombre As String) As List(Of Cliente)
        Return consultar("select * from cliente where nombre like @p0 order by nombre", nombre & "%")
    End Function

    ''' <summary>
    ''' The client of exactly that name, or Nothing.
    ''' </summary>
    Public Function obtenerCliente(nombre As String) As Cliente
        Return consultar("select * from cliente where nombre=@p0", nombre).FirstOrDefault()
    End Function

    ''' <summary>
    ''' ALMACENAJE gives the clients with storage set, CANON those with canon set.
    ''' </summary>
    Public Function obtenerClientePorTipoRemito(tipo As String) As List(Of Cliente)
        Dim columna As String = If(tipo = "CANON", "canon", "almacenamiento")
        Return consultar("select * from cliente where " & columna & "=1 order by nombre")
    End Function

    Public Sub ingresarCliente(c As Cliente)
        consultar("insert into cliente (nombre,direccion,telefono,mail,mail_recibo,mensaje,km,dir_doc,ciudad,cod_alma,alma_cotizado,seguro_cotizado,importe_canon,almacenamiento,canon) " &
                  "values (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14)", valoresCliente(c))
    End Sub

    Public Sub modificarCliente(id As Integer, c As Cliente)
        Dim valores As New List(Of Object)(valoresCliente(c))
        valores.Add(id)
        consultar("update cliente set nombre=@p0,direccion=@p1,telefono=@p2,mail=@p3,mail_recibo=@p4,mensaje=@p5,km=@p6,dir_doc=@p7,ciudad=@p8," &
                  "cod_alma=@p9,alma_cotizado=@p10,seguro_cotizado=@p11,importe_canon=@p12,almacenamiento=@p13,canon=@p14 where id=@p15", valores.ToArray())
    End Sub

    ''' <summary>
    ''' True when the delete ran, False when the server refused it.
    ''' </summary>
    Public Function eliminarCliente(id As Integer) As Boolean
        Try
            consultar("delete from cliente where id=@p0", id)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Text fields go as "" when Nothing, since their columns take no NULL.
    ''' </summary>
    Private Function valoresCliente(c As Cliente) As Object()
        Return {"" & c.propNombre, "" & c.propDireccion, "" & c.propTelefono, "" & c.propMail, "" & c.propMailRecibo, "" & c.propMensaje, "" & c.propKm, "" & c.propDirDoc,
                "" & c.Ciudad, "" & c.CodigoAlma, "" & c.AlmaCotizado, "" & c.SeguroCotizado, "" & c.ImporteCanon, c.Almacenamiento, c.Canon}
    End Function

End Class
