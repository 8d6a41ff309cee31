Imports MySql.Data.MySqlClient

''' <summary>
''' Data access for the costos_adicionales table, in the style of pRemito: one command, adapter and
''' DataSet on connGlobal per instance. Costs come by id and groups by ordinal, so the amount lists
''' line up by position with obtenerCostos and obtenerCostosAgrupados.
''' </summary>
Public Class pCosto

    Dim command As New MySqlCommand
    Dim da As New MySqlDataAdapter
    Dim dataset As New DataSet

    Private Function consultar(sentencia As String, Optional valor As Object = Nothing) As DataRowCollection
        dataset.Reset()
        command.Connection = connGlobal
        command.CommandText = sentencia
        command.Parameters.Clear()
        command.Parameters.AddWithValue("@valor", valor)
        da.SelectCommand = command
        da.Fill(dataset, "costos")
        Return dataset.Tables("costos").Rows
    End Function

    Private Function listarCostos(sentencia As String, Optional valor As Object = Nothing) As List(Of Costo)
        Dim lista As New List(Of Costo)
        For Each fila As DataRow In consultar(sentencia, valor)
            Dim c As New Costo
            c.Id = fila("id")
            c.Codigo = fila("codigo")
            c.Descripcion = fila("descripcion")
            c.Monto = fila("costo")
            lista.Add(c)
        Next
        Return lista
    End Function

    ''' <summary>
    ''' A NULL sum, for a cost or group the note does not use, gives 0.
    ''' </summary>
    Private Function listarMontos(sentencia As String, numero As Integer) As List(Of Double)
        Dim lista As New List(Of Double)
        For Each fila As DataRow In consultar(sentencia, numero)
            lista.Add(If(IsDBNull(fila("monto")), 0, fila("monto")))
        Next
        Return lista
    End Function

    Public Function obtenerCostos() As List(Of Costo)
        Return listarCostos("select * from costos_adicionales order by id")
    End Function

    ''' <summary>
    ''' The costs whose description starts with nombre.
    ''' </summary>
    Public Function obtenerCostosPorNombre(nombre As String) As List(Of Costo)
        Return listarCostos("select * from costos_adicionales where descripcion like @valor order by id", nombre & "%")
    End Function

    ''' <summary>
    ''' The cost of that code; a Costo with nothing set when there is none.
    ''' </summary>
    Public Function obtenerCostosPorCodigo(codigo As String) As Costo
        Return If(listarCostos("select * from costos_adicionales where codigo=@valor order by id", codigo).FirstOrDefault(), New Costo)
    End Function

    ''' <summary>
    ''' One Costo per ordinal, named after one cost of its group.
    ''' </summary>
    Public Function obtenerCostosAgrupados() As List(Of Costo)
        Return listarCostos("select min(id) as id, '' as codigo, min(descripcion) as descripcion, 0 as costo from costos_adicionales group by ordinal order by ordinal")
    End Function

    ''' <summary>
    ''' For each cost, in obtenerCostos' order, the sum of the note's amounts for it.
    ''' </summary>
    Public Function obtenerMontoCostosPorRemito(numero As Integer) As List(Of Double)
        Return listarMontos("select sum(cr.monto_personalizado) as monto from costos_adicionales c " &
                            "left join costo_remito cr on cr.id_costo=c.id and cr.id_remito=@valor group by c.id order by c.id", numero)
    End Function

    ''' <summary>
    ''' For each ordinal, in obtenerCostosAgrupados' order, the sum of the note's amounts in it.
    ''' </summary>
    Public Function obtenerMontoCostosPorRemitoAgrupados(numero As Integer) As List(Of Double)
        Return listarMontos("select sum(cr.monto_personalizado) as monto from costos_adicionales c " &
                            "left join costo_remito cr on cr.id_costo=c.id and cr.id_remito=@valor group by c.ordinal order by c.ordinal", numero)
    End Function

End Class
