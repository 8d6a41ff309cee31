<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaRemitos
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListaRemitos))
        Me.lstLista = New System.Windows.Forms.ListView()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.grpBusqueda = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarCliente = New System.Windows.Forms.Button()
        Me.cmdBuscarNumero = New System.Windows.Forms.Button()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.label4 = New System.Windows.Forms.Label()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.grpData = New System.Windows.Forms.GroupBox()
        Me.chkOrdinal = New System.Windows.Forms.CheckBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.cboTipo = New System.Windows.Forms.ComboBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.grpBusqueda.SuspendLayout
        Me.grpData.SuspendLayout
        Me.SuspendLayout
        '
        'lstLista
        '
        Me.lstLista.HideSelection = false
        Me.lstLista.Location = New System.Drawing.Point(6, 96)
        Me.lstLista.Name = "lstLista"
        Me.lstLista.Size = New System.Drawing.Size(938, 232)
        Me.lstLista.TabIndex = 0
        Me.lstLista.UseCompatibleStateImageBehavior = false
        '
        'txtNumero
        '
        Me.txtNumero.BackColor = System.Drawing.SystemColors.Info
        Me.txtNumero.Location = New System.Drawing.Point(88, 9)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(191, 20)
        Me.txtNumero.TabIndex = 1
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(10, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(72, 23)
        Me.label1.TabIndex = 2
        Me.label1.Text = "NÚMERO:"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(10, 38)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(72, 23)
        Me.label2.TabIndex = 3
        Me.label2.Text = "CLIENTE:"
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.SystemColors.Info
        Me.txtCliente.Location = New System.Drawing.Point(88, 35)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(191, 20)
        Me.txtCliente.TabIndex = 4
        '
        'grpBusqueda
        '
        Me.grpBusqueda.Controls.Add(Me.txtCliente)
        Me.grpBusqueda.Controls.Add(Me.txtNumero)
        Me.grpBusqueda.Controls.Add(Me.label2)
        Me.grpBusqueda.Controls.Add(Me.label1)
        Me.grpBusqueda.Location = New System.Drawing.Point(6, 13)
        Me.grpBusqueda.Name = "grpBusqueda"
        Me.grpBusqueda.Size = New System.Drawing.Size(306, 64)
        Me.grpBusqueda.TabIndex = 5
        Me.grpBusqueda.TabStop = false
        '
        'cmdBuscarCliente
        '
        Me.cmdBuscarCliente.BackgroundImage = CType(resources.GetObject("cmdBuscarCliente.BackgroundImage"),System.Drawing.Image)
        Me.cmdBuscarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarCliente.Location = New System.Drawing.Point(564, 51)
        Me.cmdBuscarCliente.Name = "cmdBuscarCliente"
        Me.cmdBuscarCliente.Size = New System.Drawing.Size(33, 26)
        Me.cmdBuscarCliente.TabIndex = 13
        Me.cmdBuscarCliente.UseVisualStyleBackColor = true
        Me.cmdBuscarCliente.Visible = false
        '
        'cmdBuscarNumero
        '
        Me.cmdBuscarNumero.BackgroundImage = CType(resources.GetObject("cmdBuscarNumero.BackgroundImage"),System.Drawing.Image)
        Me.cmdBuscarNumero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarNumero.Location = New System.Drawing.Point(318, 19)
        Me.cmdBuscarNumero.Name = "cmdBuscarNumero"
        Me.cmdBuscarNumero.Size = New System.Drawing.Size(55, 55)
        Me.cmdBuscarNumero.TabIndex = 14
        Me.cmdBuscarNumero.UseVisualStyleBackColor = true
        '
        'dtpHasta
        '
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(226, 10)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(95, 20)
        Me.dtpHasta.TabIndex = 7
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(200, 11)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(20, 23)
        Me.label4.TabIndex = 9
        Me.label4.Text = "Y"
        '
        'cmdExcel
        '
        Me.cmdExcel.BackgroundImage = CType(resources.GetObject("cmdExcel.BackgroundImage"),System.Drawing.Image)
        Me.cmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExcel.Location = New System.Drawing.Point(3, 334)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(64, 36)
        Me.cmdExcel.TabIndex = 10
        Me.cmdExcel.UseVisualStyleBackColor = true
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar.Location = New System.Drawing.Point(564, 16)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(93, 26)
        Me.cmdBuscar.TabIndex = 11
        Me.cmdBuscar.Text = "FILTRAR"
        Me.cmdBuscar.UseVisualStyleBackColor = true
        Me.cmdBuscar.Visible = false
        '
        'grpData
        '
        Me.grpData.Controls.Add(Me.cmdBuscarCliente)
        Me.grpData.Controls.Add(Me.grpBusqueda)
        Me.grpData.Controls.Add(Me.cmdBuscarNumero)
        Me.grpData.Controls.Add(Me.cmdExcel)
        Me.grpData.Controls.Add(Me.lstLista)
        Me.grpData.Controls.Add(Me.cmdBuscar)
        Me.grpData.Location = New System.Drawing.Point(9, 67)
        Me.grpData.Name = "grpData"
        Me.grpData.Size = New System.Drawing.Size(962, 415)
        Me.grpData.TabIndex = 12
        Me.grpData.TabStop = false
        '
        'chkOrdinal
        '
        Me.chkOrdinal.Location = New System.Drawing.Point(226, 37)
        Me.chkOrdinal.Name = "chkOrdinal"
        Me.chkOrdinal.Size = New System.Drawing.Size(196, 24)
        Me.chkOrdinal.TabIndex = 9
        Me.chkOrdinal.Text = "AGRUPAR POR ORDINAL"
        Me.chkOrdinal.UseVisualStyleBackColor = true
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(15, 39)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(58, 23)
        Me.label5.TabIndex = 13
        Me.label5.Text = "TIPO:"
        '
        'cboTipo
        '
        Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipo.FormattingEnabled = true
        Me.cboTipo.Items.AddRange(New Object() {"INGRESO", "EGRESO", "ALMACENAJE", "CANON", "TODOS"})
        Me.cboTipo.Location = New System.Drawing.Point(99, 37)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(95, 21)
        Me.cboTipo.TabIndex = 8
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(15, 11)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(58, 23)
        Me.label3.TabIndex = 8
        Me.label3.Text = "ENTRE:"
        '
        'dtpDesde
        '
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(99, 10)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(95, 20)
        Me.dtpDesde.TabIndex = 6
        '
        'frmListaRemitos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 494)
        Me.Controls.Add(Me.cboTipo)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.chkOrdinal)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.dtpHasta)
        Me.Controls.Add(Me.dtpDesde)
        Me.Controls.Add(Me.grpData)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmListaRemitos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista"
        Me.grpBusqueda.ResumeLayout(false)
        Me.grpBusqueda.PerformLayout
        Me.grpData.ResumeLayout(false)
        Me.ResumeLayout(false)
    End Sub
    Private WithEvents cboTipo As System.Windows.Forms.ComboBox
    Private label5 As System.Windows.Forms.Label
    Private WithEvents chkOrdinal As System.Windows.Forms.CheckBox
    Private WithEvents cmdBuscarNumero As System.Windows.Forms.Button
    Private WithEvents cmdBuscarCliente As System.Windows.Forms.Button
    Private WithEvents grpData As System.Windows.Forms.GroupBox
    Private WithEvents cmdBuscar As System.Windows.Forms.Button
    Private WithEvents cmdExcel As System.Windows.Forms.Button
    Private label4 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Private WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Private WithEvents grpBusqueda As System.Windows.Forms.GroupBox
    Private WithEvents txtCliente As System.Windows.Forms.TextBox
    Private label2 As System.Windows.Forms.Label
    Private label1 As System.Windows.Forms.Label
    Private WithEvents txtNumero As System.Windows.Forms.TextBox
    Private WithEvents lstLista As System.Windows.Forms.ListView
End Class
