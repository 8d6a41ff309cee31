''' <summary>
''' One cost line of a note (table costo_remito) with its cost's code, description and list price.
''' </summary>
Public Class CostoRemito
    Public Property Id As Integer
    Public Property Remito As Integer
    Public Property IdCosto As Integer
    Public Property CodigoCosto As String
    Public Property Costo As String
    Public Property Monto As Double
    Public Property MontoReal As String
    Public Property Comentario As String
End Class
