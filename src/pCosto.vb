Imports MySql.Data.MySqlClient

''' <summary>
''' Data access for the costos_adicionales table. All methods share one command, adapter and
''' dataset, so each call clears the parameters and resets the dataset before reuse. Costs come by
''' id and groups by ordinal, so the amount lists line up by position with obtenerCostos and
''' obtenerCostosAgrupados.
''' </summary>
Public Class pCosto

    Private command As New MySqlCommand
    Private da As New MySqlDataAdapter
    Private dataset As New DataSet

    Public Function obtenerCostos()
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select * from costos_adicionales order by id"
        da.SelectCommand = command
        da.Fill(dataset, "costos_adicionales")
        Dim lista As New List(Of Costo)
        Dim costo As Costo
        For i = 0 To dataset.Tables("costos_adicionales").Rows.Count - 1
            costo = New Costo
            costo.Id = dataset.Tables("costos_adicionales").Rows(i)("id")
            costo.Codigo = dataset.Tables("costos_adicionales").Rows(i)("codigo")
            costo.Descripcion = dataset.Tables("costos_adicionales").Rows(i)("descripcion")
            costo.Monto = dataset.Tables("costos_adicionales").Rows(i)("costo")
            lista.Add(costo)
        Next
        Return lista
    End Function

    ''' <summary>
    ''' The costs whose description starts with nombre.
    ''' </summary>
    Public Function obtenerCostosPorNombre(nombre As String)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select * from costos_adicionales where descripcion like @nombre order by id"
        command.Parameters.AddWithValue("@nombre", nombre & "%")
        da.SelectCommand = command
        da.Fill(dataset, "costos_adicionales")
        Dim lista As New List(Of Costo)
        Dim costo As Costo
        For i = 0 To dataset.Tables("costos_adicionales").Rows.Count - 1
            costo = New Costo
            costo.Id = dataset.Tables("costos_adicionales").Rows(i)("id")
            costo.Codigo = dataset.Tables("costos_adicionales").Rows(i)("codigo")
            costo.Descripcion = dataset.Tables("costos_adicionales").Rows(i)("descripcion")
            costo.Monto = dataset.Tables("costos_adicionales").Rows(i)("costo")
            lista.Add(costo)
        Next
        Return lista
    End Function

    ''' <summary>
    ''' The cost of that code; a Costo with nothing set when there is none.
    ''' </summary>
    Public Function obtenerCostosPorCodigo(codigo As String)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select * from costos_adicionales where codigo=@codigo order by id limit 1"
        command.Parameters.AddWithValue("@codigo", codigo)
        da.SelectCommand = command
        da.Fill(dataset, "costos_adicionales")
        Dim costo As New Costo
        For i = 0 To dataset.Tables("costos_adicionales").Rows.Count - 1
            costo.Id = dataset.Tables("costos_adicionales").Rows(i)("id")
            costo.Codigo = dataset.Tables("costos_adicionales").Rows(i)("codigo")
            costo.Descripcion = dataset.Tables("costos_adicionales").Rows(i)("descripcion")
            costo.Monto = dataset.Tables("costos_adicionales").Rows(i)("costo")
        Next
        Return costo
    End Function

    ''' <summary>
    ''' One Costo per ordinal, named after one cost of its group.
    ''' </summary>
    Public Function obtenerCostosAgrupados()
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select min(id) as id, min(descripcion) as descripcion from costos_adicionales group by ordinal order by ordinal"
        da.SelectCommand = command
        da.Fill(dataset, "costos_adicionales")
        Dim lista As New List(Of Costo)
        Dim costo As Costo
        For i = 0 To dataset.Tables("costos_adicionales").Rows.Count - 1
            costo = New Costo
            costo.Id = dataset.Tables("costos_adicionales").Rows(i)("id")
            costo.Descripcion = dataset.Tables("costos_adicionales").Rows(i)("descripcion")
            lista.Add(costo)
        Next
        Return lista
    End Function

    ''' <summary>
    ''' For each cost, in obtenerCostos' order, the sum of the note's amounts for it; a cost the
    ''' note does not use sums NULL, which gives 0.
    ''' </summary>
    Public Function obtenerMontoCostosPorRemito(numero As Integer)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select sum(cr.monto_personalizado) as monto from costos_adicionales c " &
                "left join costo_remito cr on cr.id_costo=c.id and cr.id_remito=@numero group by c.id order by c.id"
        command.Parameters.AddWithValue("@numero", numero)
        da.SelectCommand = command
        da.Fill(dataset, "montos")
        Dim lista As New List(Of Double)
        For i = 0 To dataset.Tables("montos").Rows.Count - 1
            lista.Add(If(IsDBNull(dataset.Tables("montos").Rows(i)("monto")), 0, dataset.Tables("montos").Rows(i)("monto")))
        Next
        Return lista
    End Function

    ''' <summary>
    ''' For each ordinal, in obtenerCostosAgrupados' order, the sum of the note's amounts in it; 0
    ''' for a group the note does not use.
    ''' </summary>
    Public Function obtenerMontoCostosPorRemitoAgrupados(numero As Integer)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select sum(cr.monto_personalizado) as monto from costos_adicionales c " &
                "left join costo_remito cr on cr.id_costo=c.id and cr.id_remito=@numero group by c.ordinal order by c.ordinal"
        command.Parameters.AddWithValue("@numero", numero)
        da.SelectCommand = command
        da.Fill(dataset, "montos")
        Dim lista As New List(Of Double)
        For i = 0 To dataset.Tables("montos").Rows.Count - 1
            lista.Add(If(IsDBNull(dataset.Tables("montos").Rows(i)("monto")), 0, dataset.Tables("montos").Rows(i)("monto")))
        Next
        Return lista
    End Function

End Class
