<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCliente
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCliente))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstLista = New System.Windows.Forms.ListView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.grpServicio = New System.Windows.Forms.GroupBox()
        Me.chkCanon = New System.Windows.Forms.CheckBox()
        Me.chkAlmacenamiento = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSeguroCotizado = New System.Windows.Forms.TextBox()
        Me.txtAlmaCotizado = New System.Windows.Forms.TextBox()
        Me.txtCanon = New System.Windows.Forms.TextBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label9 = New System.Windows.Forms.Label()
        Me.txtMailRecibo = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.txtCiudad = New System.Windows.Forms.TextBox()
        Me.txtDirDoc = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.txtKm = New System.Windows.Forms.TextBox()
        Me.txtMensaje = New System.Windows.Forms.RichTextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdIngresar = New System.Windows.Forms.Button()
        Me.lblorden = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.cboCodAlma = New System.Windows.Forms.ComboBox()
        Me.lblCostoNombre = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.grpServicio.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lstLista)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtBuscar)
        Me.GroupBox2.Controls.Add(Me.cmdBuscar)
        Me.GroupBox2.Controls.Add(Me.cmdModificar)
        Me.GroupBox2.Controls.Add(Me.cmdEliminar)
        Me.GroupBox2.Location = New System.Drawing.Point(350, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(439, 522)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lista Clientes"
        '
        'lstLista
        '
        Me.lstLista.HideSelection = False
        Me.lstLista.Location = New System.Drawing.Point(11, 93)
        Me.lstLista.Name = "lstLista"
        Me.lstLista.Size = New System.Drawing.Size(414, 332)
        Me.lstLista.TabIndex = 30
        Me.lstLista.UseCompatibleStateImageBehavior = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Nombre:"
        '
        'txtBuscar
        '
        Me.txtBuscar.BackColor = System.Drawing.SystemColors.Info
        Me.txtBuscar.Location = New System.Drawing.Point(64, 32)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(152, 20)
        Me.txtBuscar.TabIndex = 20
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackgroundImage = CType(resources.GetObject("cmdBuscar.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdBuscar.Location = New System.Drawing.Point(231, 24)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(41, 34)
        Me.cmdBuscar.TabIndex = 25
        Me.cmdBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.BackgroundImage = CType(resources.GetObject("cmdModificar.BackgroundImage"), System.Drawing.Image)
        Me.cmdModificar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdModificar.Location = New System.Drawing.Point(129, 452)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(120, 32)
        Me.cmdModificar.TabIndex = 40
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackgroundImage = CType(resources.GetObject("cmdEliminar.BackgroundImage"), System.Drawing.Image)
        Me.cmdEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdEliminar.Location = New System.Drawing.Point(9, 452)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(114, 32)
        Me.cmdEliminar.TabIndex = 35
        Me.cmdEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEliminar.UseVisualStyleBackColor = True
        '
        'grpServicio
        '
        Me.grpServicio.BackColor = System.Drawing.Color.Transparent
        Me.grpServicio.Controls.Add(Me.lblCostoNombre)
        Me.grpServicio.Controls.Add(Me.cboCodAlma)
        Me.grpServicio.Controls.Add(Me.chkCanon)
        Me.grpServicio.Controls.Add(Me.chkAlmacenamiento)
        Me.grpServicio.Controls.Add(Me.Label16)
        Me.grpServicio.Controls.Add(Me.Label15)
        Me.grpServicio.Controls.Add(Me.Label14)
        Me.grpServicio.Controls.Add(Me.Label13)
        Me.grpServicio.Controls.Add(Me.Label12)
        Me.grpServicio.Controls.Add(Me.Label11)
        Me.grpServicio.Controls.Add(Me.txtSeguroCotizado)
        Me.grpServicio.Controls.Add(Me.txtAlmaCotizado)
        Me.grpServicio.Controls.Add(Me.txtCanon)
        Me.grpServicio.Controls.Add(Me.label10)
        Me.grpServicio.Controls.Add(Me.label9)
        Me.grpServicio.Controls.Add(Me.txtMailRecibo)
        Me.grpServicio.Controls.Add(Me.label6)
        Me.grpServicio.Controls.Add(Me.txtCiudad)
        Me.grpServicio.Controls.Add(Me.txtDirDoc)
        Me.grpServicio.Controls.Add(Me.label5)
        Me.grpServicio.Controls.Add(Me.txtKm)
        Me.grpServicio.Controls.Add(Me.txtMensaje)
        Me.grpServicio.Controls.Add(Me.label2)
        Me.grpServicio.Controls.Add(Me.Label8)
        Me.grpServicio.Controls.Add(Me.cmdIngresar)
        Me.grpServicio.Controls.Add(Me.lblorden)
        Me.grpServicio.Controls.Add(Me.Label4)
        Me.grpServicio.Controls.Add(Me.Label3)
        Me.grpServicio.Controls.Add(Me.Label1)
        Me.grpServicio.Controls.Add(Me.txtDireccion)
        Me.grpServicio.Controls.Add(Me.txtTelefono)
        Me.grpServicio.Controls.Add(Me.txtMail)
        Me.grpServicio.Controls.Add(Me.txtNombre)
        Me.grpServicio.Location = New System.Drawing.Point(22, 36)
        Me.grpServicio.Name = "grpServicio"
        Me.grpServicio.Size = New System.Drawing.Size(322, 522)
        Me.grpServicio.TabIndex = 52
        Me.grpServicio.TabStop = False
        Me.grpServicio.Text = "Ingreso Cliente"
        '
        'chkCanon
        '
        Me.chkCanon.AutoSize = True
        Me.chkCanon.Location = New System.Drawing.Point(201, 253)
        Me.chkCanon.Name = "chkCanon"
        Me.chkCanon.Size = New System.Drawing.Size(15, 14)
        Me.chkCanon.TabIndex = 8
        Me.chkCanon.UseVisualStyleBackColor = True
        '
        'chkAlmacenamiento
        '
        Me.chkAlmacenamiento.AutoSize = True
        Me.chkAlmacenamiento.Location = New System.Drawing.Point(114, 253)
        Me.chkAlmacenamiento.Name = "chkAlmacenamiento"
        Me.chkAlmacenamiento.Size = New System.Drawing.Size(15, 14)
        Me.chkAlmacenamiento.TabIndex = 8
        Me.chkAlmacenamiento.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(151, 253)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 13)
        Me.Label16.TabIndex = 139
        Me.Label16.Text = "Canon?"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 253)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 13)
        Me.Label15.TabIndex = 138
        Me.Label15.Text = "Almacenaje?"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 282)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 137
        Me.Label14.Text = "Código Alma.:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 308)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 13)
        Me.Label13.TabIndex = 136
        Me.Label13.Text = "Alma. Cotizado:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 334)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 13)
        Me.Label12.TabIndex = 135
        Me.Label12.Text = "Seguro Cotizado:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 365)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "Importe Canon:"
        '
        'txtSeguroCotizado
        '
        Me.txtSeguroCotizado.BackColor = System.Drawing.SystemColors.Info
        Me.txtSeguroCotizado.Location = New System.Drawing.Point(113, 331)
        Me.txtSeguroCotizado.Name = "txtSeguroCotizado"
        Me.txtSeguroCotizado.Size = New System.Drawing.Size(167, 20)
        Me.txtSeguroCotizado.TabIndex = 10
        '
        'txtAlmaCotizado
        '
        Me.txtAlmaCotizado.BackColor = System.Drawing.SystemColors.Info
        Me.txtAlmaCotizado.Location = New System.Drawing.Point(113, 305)
        Me.txtAlmaCotizado.Name = "txtAlmaCotizado"
        Me.txtAlmaCotizado.Size = New System.Drawing.Size(169, 20)
        Me.txtAlmaCotizado.TabIndex = 9
        '
        'txtCanon
        '
        Me.txtCanon.BackColor = System.Drawing.SystemColors.Info
        Me.txtCanon.Location = New System.Drawing.Point(113, 358)
        Me.txtCanon.Name = "txtCanon"
        Me.txtCanon.Size = New System.Drawing.Size(167, 20)
        Me.txtCanon.TabIndex = 11
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(18, 117)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(43, 13)
        Me.label10.TabIndex = 129
        Me.label10.Text = "Ciudad:"
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(16, 224)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(91, 13)
        Me.label9.TabIndex = 127
        Me.label9.Text = "Mail recibo digital:"
        Me.label9.Visible = False
        '
        'txtMailRecibo
        '
        Me.txtMailRecibo.BackColor = System.Drawing.SystemColors.Info
        Me.txtMailRecibo.Location = New System.Drawing.Point(113, 218)
        Me.txtMailRecibo.Name = "txtMailRecibo"
        Me.txtMailRecibo.Size = New System.Drawing.Size(167, 20)
        Me.txtMailRecibo.TabIndex = 7
        Me.txtMailRecibo.Visible = False
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(16, 195)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(81, 13)
        Me.label6.TabIndex = 125
        Me.label6.Text = "Dirección Doc.:"
        '
        'txtCiudad
        '
        Me.txtCiudad.BackColor = System.Drawing.SystemColors.Info
        Me.txtCiudad.Location = New System.Drawing.Point(113, 114)
        Me.txtCiudad.Name = "txtCiudad"
        Me.txtCiudad.Size = New System.Drawing.Size(167, 20)
        Me.txtCiudad.TabIndex = 3
        '
        'txtDirDoc
        '
        Me.txtDirDoc.BackColor = System.Drawing.SystemColors.Info
        Me.txtDirDoc.Location = New System.Drawing.Point(113, 193)
        Me.txtDirDoc.Name = "txtDirDoc"
        Me.txtDirDoc.Size = New System.Drawing.Size(167, 20)
        Me.txtDirDoc.TabIndex = 6
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(16, 169)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(26, 13)
        Me.label5.TabIndex = 123
        Me.label5.Text = "KM:"
        '
        'txtKm
        '
        Me.txtKm.BackColor = System.Drawing.SystemColors.Info
        Me.txtKm.Location = New System.Drawing.Point(113, 167)
        Me.txtKm.Name = "txtKm"
        Me.txtKm.Size = New System.Drawing.Size(167, 20)
        Me.txtKm.TabIndex = 5
        Me.txtKm.Text = "0"
        '
        'txtMensaje
        '
        Me.txtMensaje.BackColor = System.Drawing.SystemColors.Info
        Me.txtMensaje.Location = New System.Drawing.Point(6, 404)
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.Size = New System.Drawing.Size(262, 78)
        Me.txtMensaje.TabIndex = 12
        Me.txtMensaje.Text = ""
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(6, 388)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(124, 13)
        Me.label2.TabIndex = 121
        Me.label2.Text = "Mensaje de Notificación:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(288, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 20)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "*"
        '
        'cmdIngresar
        '
        Me.cmdIngresar.BackgroundImage = CType(resources.GetObject("cmdIngresar.BackgroundImage"), System.Drawing.Image)
        Me.cmdIngresar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdIngresar.Location = New System.Drawing.Point(6, 488)
        Me.cmdIngresar.Name = "cmdIngresar"
        Me.cmdIngresar.Size = New System.Drawing.Size(89, 28)
        Me.cmdIngresar.TabIndex = 15
        Me.cmdIngresar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdIngresar.UseVisualStyleBackColor = True
        '
        'lblorden
        '
        Me.lblorden.AutoSize = True
        Me.lblorden.Location = New System.Drawing.Point(18, 68)
        Me.lblorden.Name = "lblorden"
        Me.lblorden.Size = New System.Drawing.Size(29, 13)
        Me.lblorden.TabIndex = 10
        Me.lblorden.Text = "Mail:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Teléfono:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Direccion:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nombre:"
        '
        'txtDireccion
        '
        Me.txtDireccion.BackColor = System.Drawing.SystemColors.Info
        Me.txtDireccion.Location = New System.Drawing.Point(113, 88)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(169, 20)
        Me.txtDireccion.TabIndex = 2
        '
        'txtTelefono
        '
        Me.txtTelefono.BackColor = System.Drawing.SystemColors.Info
        Me.txtTelefono.Location = New System.Drawing.Point(113, 141)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(167, 20)
        Me.txtTelefono.TabIndex = 4
        '
        'txtMail
        '
        Me.txtMail.BackColor = System.Drawing.SystemColors.Info
        Me.txtMail.Location = New System.Drawing.Point(113, 62)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(169, 20)
        Me.txtMail.TabIndex = 1
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Info
        Me.txtNombre.Location = New System.Drawing.Point(113, 36)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(169, 20)
        Me.txtNombre.TabIndex = 0
        '
        'cboCodAlma
        '
        Me.cboCodAlma.FormattingEnabled = True
        Me.cboCodAlma.Location = New System.Drawing.Point(113, 279)
        Me.cboCodAlma.Name = "cboCodAlma"
        Me.cboCodAlma.Size = New System.Drawing.Size(51, 21)
        Me.cboCodAlma.TabIndex = 9
        '
        'lblCostoNombre
        '
        Me.lblCostoNombre.AutoSize = True
        Me.lblCostoNombre.Location = New System.Drawing.Point(170, 287)
        Me.lblCostoNombre.Name = "lblCostoNombre"
        Me.lblCostoNombre.Size = New System.Drawing.Size(13, 13)
        Me.lblCostoNombre.TabIndex = 140
        Me.lblCostoNombre.Text = "_"
        '
        'frmCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(804, 570)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpServicio)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestión de clientes"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpServicio.ResumeLayout(False)
        Me.grpServicio.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtCiudad As System.Windows.Forms.TextBox
    Friend label10 As System.Windows.Forms.Label
    Friend WithEvents txtMailRecibo As System.Windows.Forms.TextBox
    Friend label9 As System.Windows.Forms.Label
    Friend WithEvents txtDirDoc As System.Windows.Forms.TextBox
    Friend label6 As System.Windows.Forms.Label
    Friend WithEvents txtKm As System.Windows.Forms.TextBox
    Friend label5 As System.Windows.Forms.Label
    Friend label2 As System.Windows.Forms.Label
    Private WithEvents txtMensaje As System.Windows.Forms.RichTextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend Label1 As System.Windows.Forms.Label
    Friend Label3 As System.Windows.Forms.Label
    Friend Label4 As System.Windows.Forms.Label
    Friend lblorden As System.Windows.Forms.Label
    Friend WithEvents cmdIngresar As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpServicio As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend Label7 As System.Windows.Forms.Label
    Friend WithEvents lstLista As System.Windows.Forms.ListView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSeguroCotizado As System.Windows.Forms.TextBox
    Friend WithEvents txtAlmaCotizado As System.Windows.Forms.TextBox
    Friend WithEvents txtCanon As System.Windows.Forms.TextBox
    Friend WithEvents chkCanon As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlmacenamiento As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboCodAlma As System.Windows.Forms.ComboBox
    Friend WithEvents lblCostoNombre As System.Windows.Forms.Label

End Class
