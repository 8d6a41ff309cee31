''' <summary>
''' One planned freight of the weekly sheet that Utilidades.crearPDFPlanilla writes.
''' </summary>
Public Class PresupuestoFlete
    ''' <summary>
    ''' Every field is a String, including the date, weights and counts, so nothing here parses or
    ''' checks them before the sheet writes them.
    ''' </summary>
    Public Property propId As String
    Public Property propFechaPlanificado As String
    Public Property propCliente As String
    Public Property propEstado As String
    Public Property propTipoCamion As String
    Public Property propKilos As String
    Public Property propCantBultos As String
    Public Property propClienteOrigen As String
    Public Property propClienteDestino As String
    Public Property propFolio As String
    Public Property propDescripcion As String
    Public Property propChofer As String
    Public Property propMatricula As String
End Class
