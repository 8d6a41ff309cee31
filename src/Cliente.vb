''' <summary>
''' A client of the table cliente. Almacenamiento and Canon mark who takes part in the monthly
''' storage and canon notes.
''' </summary>
Public Class Cliente
    ''' <summary>
    ''' Neither constructor sets it; pCliente's readers build the client first and then assign this
    ''' from the id column.
    ''' </summary>
    Public Property propId As Integer
    Public Property propNombre As String
    Public Property propDireccion As String
    Public Property propTelefono As String
    Public Property propMail As String
    Public Property propMailRecibo As String
    Public Property propMensaje As String
    Public Property propKm As String
    Public Property propDirDoc As String
    Public Property Ciudad As String
    Public Property CodigoAlma As String
    Public Property AlmaCotizado As String
    Public Property SeguroCotizado As String
    Public Property ImporteCanon As String
    Public Property Almacenamiento As Boolean
    Public Property Canon As Boolean

    ''' <summary>
    ''' Leaves every text property Nothing and both flags False; pCliente's insert and update send
    ''' such texts as empty strings.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(nombre As String, direccion As String, telefono As String, mail As String, mailRecibo As String, mensaje As String, km As String, dirDoc As String, ciudad As String, codigoAlma As String, almaCotizado As String, seguroCotizado As String, importeCanon As String, almacenamiento As Boolean, canon As Boolean)
        propNombre = nombre
        propDireccion = direccion
        propTelefono = telefono
        propMail = mail
        propMailRecibo = mailRecibo
        propMensaje = mensaje
        propKm = km
        propDirDoc = dirDoc
        ' Me is needed from here on: VB names ignore case, so the parameter ciudad hides the
        ' property Ciudad, and without Me the parameter would be assigned to itself.
        Me.Ciudad = ciudad
        Me.CodigoAlma = codigoAlma
        Me.AlmaCotizado = almaCotizado
        Me.SeguroCotizado = seguroCotizado
        Me.ImporteCanon = importeCanon
        Me.Almacenamiento = almacenamiento
        Me.Canon = canon
    End Sub
End Class
