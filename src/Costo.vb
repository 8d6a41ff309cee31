''' <summary>
''' An additional cost of the table costos_adicionales.
''' </summary>
Public Class Costo
    Public Property Id As Integer
    Public Property Codigo As String
    Public Property Descripcion As String
    Public Property Monto As Double
End Class
