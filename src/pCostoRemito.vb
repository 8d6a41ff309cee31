' Stores and reads the extra costs attached to remitos in the costo_remito table, joined with
' costos_adicionales for each cost's description, code and base amount. All methods share one
' command, adapter and dataset bound to connGlobal, clearing parameters and resetting the dataset
' around each use, so calls on one instance must not overlap. Writes run their statements through
' the adapter's Fill. Reads map each result row into a CostoRemito and return the list.
Imports System.Data
Imports MySql.Data.MySqlClient
Public Class pCostoRemito

        Private myConnectionString As String
        ''' <summary>
        ''' Closed at the end of several methods, but every command here runs on connGlobal, not on
        ''' this connection.
        ''' </summary>
        Private conn As New MySqlConnection
        Private command As New MySqlCommand
        Private da As New MySqlDataAdapter
        Private dataset As New DataSet

        ''' <summary>
        ''' IdCosto picks the action per item. A nonzero IdCosto inserts a row linking idRemito to
        ''' that cost, and zero updates an existing row found by its Id. For example, items with
        ''' IdCosto 5 and 0 give one insert and one update of the second item's row.
        ''' </summary>
        Public Sub ingresarCostoRemito(idRemito As Integer, listaCostoRemito As List(Of CostoRemito))
        dataset.Reset()
        command.Connection = connGlobal


        For i = 0 To listaCostoRemito.Count - 1
            ' AddWithValue appends, so without this the previous item's parameters would stay on
            ' the command.
            command.Parameters.Clear()
            If listaCostoRemito(i).IdCosto <> 0 Then
                command.CommandText = "insert into costo_remito (id_remito,id_costo,monto_personalizado) values (@idRemito,@idCosto,@montoPersonalizado)"
                command.Parameters.AddWithValue("@idRemito", idRemito)
                command.Parameters.AddWithValue("@idCosto", listaCostoRemito(i).IdCosto)
                ' A Nothing MontoReal is sent as an empty string; the update branch does the same.
                command.Parameters.AddWithValue("@montoPersonalizado", If(listaCostoRemito(i).MontoReal, ""))
                da.SelectCommand = command
                ' Fill executes the insert; a non-query statement adds no rows to the dataset.
                da.Fill(dataset, "costo_remito")
            Else
                ' Only monto_personalizado changes here; idRemito is not used in this branch.
                command.CommandText = "update costo_remito set monto_personalizado=@montoPersonalizado where id=@id"
                command.Parameters.AddWithValue("@montoPersonalizado", If(listaCostoRemito(i).MontoReal, ""))
                command.Parameters.AddWithValue("@id", listaCostoRemito(i).Id)
                da.SelectCommand = command
                da.Fill(dataset, "costo_remito")
            End If


        Next
        dataset.Reset()
    End Sub

    ''' <summary>
    ''' Removes a single costo_remito row by its own id, not every cost of a remito.
    ''' </summary>
    Public Sub eliminarCostoRemito(id As Integer)
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = " delete from costo_remito where id=@id"
        command.Parameters.AddWithValue("@id", id)
        da.SelectCommand = command
        da.Fill(dataset, "costo_remito")
        dataset.Reset()
        conn.Close()
    End Sub


    ''' <summary>
    ''' Collects the costs used on remitos of the same client (sres) and the same type as rto,
    ''' matched through remito.numero. GROUP BY C.codigo yields one row per cost code, and this
    ''' query does not choose which row's id and monto_personalizado represent each code.
    ''' </summary>
    Public Function obtenerCostosUsualesPorCliente(nomCliente As String, ByVal rto As Remito)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "Select C.descripcion As nom_costo, CR.id, CR.id_remito,C.costo,C.id As id_costo,CR.monto_personalizado,C.codigo As codigo ,  R.sres, R.tipo from costo_remito CR, costos_adicionales C, remito R where CR.id_costo=C.id And CR.id_remito=R.numero and R.tipo=@tipo And R.sres=@sres group by C.codigo"
        command.Parameters.AddWithValue("@tipo", If(rto.Tipo, ""))
        command.Parameters.AddWithValue("@sres", If(nomCliente, ""))
        da.SelectCommand = command
        da.Fill(dataset, "costo_remito")
        Dim lista As New List(Of CostoRemito)
        Dim costo As CostoRemito
        ' Each column is assigned as returned, so a NULL monto_personalizado arrives as DBNull.
        For i = 0 To dataset.Tables("costo_remito").Rows.Count - 1
            costo = New CostoRemito
            costo.Id = dataset.Tables("costo_remito").Rows(i)("id")
            costo.Costo = dataset.Tables("costo_remito").Rows(i)("nom_costo")
            costo.Remito = dataset.Tables("costo_remito").Rows(i)("id_remito")
            costo.Monto = dataset.Tables("costo_remito").Rows(i)("costo")
            costo.IdCosto = dataset.Tables("costo_remito").Rows(i)("id_costo")
            costo.CodigoCosto = dataset.Tables("costo_remito").Rows(i)("codigo")
            costo.MontoReal = dataset.Tables("costo_remito").Rows(i)("monto_personalizado")

            lista.Add(costo)
        Next
        conn.Close()
        Return lista
    End Function

    ''' <summary>
    ''' Lists all costs attached to one remito, matching id_remito to remito.Id, with no grouping,
    ''' so repeated cost codes all appear.
    ''' </summary>
    Public Function obtenerCostosPorRemito(remito As Remito)
        dataset.Reset()
        command.Connection = connGlobal
        command.Parameters.Clear()
        command.CommandText = "select CR.id,C.descripcion as nom_costo, CR.id_remito,C.costo,C.id as id_costo,CR.monto_personalizado,C.codigo as codigo from costo_remito CR, costos_adicionales C where CR.id_costo=C.id and id_remito=@idRemito"
        command.Parameters.AddWithValue("@idRemito", remito.Id)
        da.SelectCommand = command
        da.Fill(dataset, "costo_remito")
        Dim lista As New List(Of CostoRemito)
        Dim costo As CostoRemito
        For i = 0 To dataset.Tables("costo_remito").Rows.Count - 1
            costo = New CostoRemito
            costo.Id = dataset.Tables("costo_remito").Rows(i)("id")
            costo.Costo = dataset.Tables("costo_remito").Rows(i)("nom_costo")
            costo.Remito = dataset.Tables("costo_remito").Rows(i)("id_remito")
            costo.Monto = dataset.Tables("costo_remito").Rows(i)("costo")
            costo.IdCosto = dataset.Tables("costo_remito").Rows(i)("id_costo")
            costo.CodigoCosto = dataset.Tables("costo_remito").Rows(i)("codigo")
            costo.MontoReal = dataset.Tables("costo_remito").Rows(i)("monto_personalizado")
            lista.Add(costo)
        Next
        ' connGlobal is left open for later calls.
        conn.Close()
        Return lista
    End Function

End Class
