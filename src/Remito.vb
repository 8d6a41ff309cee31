''' <summary>
''' A delivery note as the remito table holds it. Id carries the note's number once read back;
''' Numero is the number to save it under, Nothing for the next free one of its tipo.
''' </summary>
Public Class Remito
    ''' <summary>
    ''' frmRemito sets it and Numero from the same text box; frmAdjuntarCosto sets only this one,
    ''' from Val of its combo text, before asking obtenerCostosPorRemito for the note's lines.
    ''' </summary>
    Public Property Id As Integer
    ''' <summary>
    ''' Being a String, it can be Nothing for a note that was never saved; frmRemito's save
    ''' overwrites it with ingresarRemito's result when the note is new.
    ''' </summary>
    Public Property Numero As String
    Public Property Fecha As Date
    ''' <summary>
    ''' leerRemito in frmRemito never fills it; the cost lines travel separately, as lists of
    ''' CostoRemito.
    ''' </summary>
    Public Property TotalCostos As Double
    ''' <summary>
    ''' Numbers run per tipo, so frmRemito's delete passes the tipo together with the number.
    ''' </summary>
    Public Property Tipo As String
    Public Property Estado As String
    Public Property EstadoFacturacion As String
    Public Property Sres As String
    Public Property Empresa As String
    Public Property Folio As String
    Public Property Domicilio As String
    Public Property Destino As String
    Public Property Bultos As String
    Public Property Unidades As String
    Public Property Descripcion As String
    Public Property Dua As String
    Public Property Valor As String
    Public Property Cont As String
    Public Property Referencia As String
    Public Property Psto As String
    Public Property HoraEntrada As String
    Public Property HoraSalida As String
    Public Property PersonalCarga As String
    Public Property PersonalPiso As String
    Public Property Trasbordo As String
    Public Property UsoElevador As String
    Public Property TiempoCarga As String
    Public Property HorasTrabajadas As String
    Public Property Personal As String
    Public Property TareasRealizadas As String
    Public Property Materiales As String
    Public Property Detalle As String
    Public Property Transporte As String
    Public Property Matricula As String
    Public Property Remolque As String
    Public Property Nombre As String
    Public Property Habilitacion As String
    Public Property HoraHabilitacion As String
    Public Property Factura As String
    Public Property Sector As String
    Public Property PapIng As String
    Public Property PapFracIng As String
    Public Property PapXErro As String
    Public Property Proveedor As String
    Public Property Stock As String
    Public Property Cbm As String
    Public Property Tonelada As String
    Public Property Mes As String
    Public Property Kilos As String
End Class
