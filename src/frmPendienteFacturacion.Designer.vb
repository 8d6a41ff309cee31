<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPendienteFacturacion
    Inherits System.Windows.Forms.Form
    
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPendienteFacturacion))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.button3 = New System.Windows.Forms.Button
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.txtBuscar = New System.Windows.Forms.TextBox
        Me.cboBuscar = New System.Windows.Forms.ComboBox
        Me.label2 = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.cmdExportar = New System.Windows.Forms.Button
        Me.cmdPDF = New System.Windows.Forms.Button
        Me.cmdActualizar = New System.Windows.Forms.Button
        Me.cmdSeleccionarTodos = New System.Windows.Forms.Button
        Me.lstLista = New System.Windows.Forms.DataGridView
        Me.cboTipo = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.COSTOS = New System.Windows.Forms.DataGridViewImageColumn
        Me.check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.NUMERO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TIPO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FECHA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CLIENTE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DUA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FACTURA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TOTAL_GASTOS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.REFERENCIA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DESCRIPCION = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DESTINO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BULTOS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MATRICULA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PERSONAL_CARGA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FOLIO = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.lstLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'button3
        '
        Me.button3.BackgroundImage = CType(resources.GetObject("button3.BackgroundImage"), System.Drawing.Image)
        Me.button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.button3.Location = New System.Drawing.Point(505, 5)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(39, 23)
        Me.button3.TabIndex = 103
        Me.button3.UseVisualStyleBackColor = True
        Me.button3.Visible = False
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Location = New System.Drawing.Point(424, 5)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(75, 23)
        Me.cmdBuscar.TabIndex = 102
        Me.cmdBuscar.Text = "BUSCAR"
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'txtBuscar
        '
        Me.txtBuscar.Location = New System.Drawing.Point(244, 7)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(173, 20)
        Me.txtBuscar.TabIndex = 101
        '
        'cboBuscar
        '
        Me.cboBuscar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBuscar.FormattingEnabled = True
        Me.cboBuscar.Items.AddRange(New Object() {"NUMERO", "REFERENCIA", "CLIENTE", "FOLIO", "FACTURA"})
        Me.cboBuscar.Location = New System.Drawing.Point(68, 7)
        Me.cboBuscar.Name = "cboBuscar"
        Me.cboBuscar.Size = New System.Drawing.Size(157, 21)
        Me.cboBuscar.TabIndex = 100
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(12, 10)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(100, 23)
        Me.label2.TabIndex = 99
        Me.label2.Text = "Consulta:"
        '
        'lblInfo
        '
        Me.lblInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lblInfo.Location = New System.Drawing.Point(129, 437)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(117, 50)
        Me.lblInfo.TabIndex = 98
        Me.lblInfo.Text = "Si clickea en el check se actualizará tambien el estado"
        '
        'cmdExportar
        '
        Me.cmdExportar.BackgroundImage = CType(resources.GetObject("cmdExportar.BackgroundImage"), System.Drawing.Image)
        Me.cmdExportar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdExportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExportar.Location = New System.Drawing.Point(374, 397)
        Me.cmdExportar.Name = "cmdExportar"
        Me.cmdExportar.Size = New System.Drawing.Size(125, 37)
        Me.cmdExportar.TabIndex = 97
        Me.cmdExportar.Text = "EXPORTAR EXCEL"
        Me.cmdExportar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportar.UseVisualStyleBackColor = True
        '
        'cmdPDF
        '
        Me.cmdPDF.BackgroundImage = CType(resources.GetObject("cmdPDF.BackgroundImage"), System.Drawing.Image)
        Me.cmdPDF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPDF.Location = New System.Drawing.Point(244, 397)
        Me.cmdPDF.Name = "cmdPDF"
        Me.cmdPDF.Size = New System.Drawing.Size(113, 37)
        Me.cmdPDF.TabIndex = 96
        Me.cmdPDF.Text = "EXPORTAR PDF"
        Me.cmdPDF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPDF.UseVisualStyleBackColor = True
        '
        'cmdActualizar
        '
        Me.cmdActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdActualizar.Location = New System.Drawing.Point(129, 397)
        Me.cmdActualizar.Name = "cmdActualizar"
        Me.cmdActualizar.Size = New System.Drawing.Size(96, 37)
        Me.cmdActualizar.TabIndex = 95
        Me.cmdActualizar.Text = "ACTUALIZAR"
        Me.cmdActualizar.UseVisualStyleBackColor = True
        '
        'cmdSeleccionarTodos
        '
        Me.cmdSeleccionarTodos.Location = New System.Drawing.Point(12, 397)
        Me.cmdSeleccionarTodos.Name = "cmdSeleccionarTodos"
        Me.cmdSeleccionarTodos.Size = New System.Drawing.Size(96, 37)
        Me.cmdSeleccionarTodos.TabIndex = 94
        Me.cmdSeleccionarTodos.Text = "SELECCIONAR TODOS"
        Me.cmdSeleccionarTodos.UseVisualStyleBackColor = True
        '
        'lstLista
        '
        Me.lstLista.AllowUserToAddRows = False
        Me.lstLista.AllowUserToDeleteRows = False
        Me.lstLista.AllowUserToOrderColumns = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstLista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.lstLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lstLista.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.COSTOS, Me.check, Me.NUMERO, Me.TIPO, Me.FECHA, Me.CLIENTE, Me.DUA, Me.FACTURA, Me.TOTAL_GASTOS, Me.REFERENCIA, Me.DESCRIPCION, Me.DESTINO, Me.BULTOS, Me.MATRICULA, Me.NOMBRE, Me.PERSONAL_CARGA, Me.FOLIO})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstLista.DefaultCellStyle = DataGridViewCellStyle5
        Me.lstLista.Location = New System.Drawing.Point(12, 61)
        Me.lstLista.MultiSelect = False
        Me.lstLista.Name = "lstLista"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstLista.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.lstLista.Size = New System.Drawing.Size(1038, 298)
        Me.lstLista.TabIndex = 93
        '
        'cboTipo
        '
        Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipo.FormattingEnabled = True
        Me.cboTipo.Items.AddRange(New Object() {"", "INGRESO", "EGRESO"})
        Me.cboTipo.Location = New System.Drawing.Point(68, 34)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(157, 21)
        Me.cboTipo.TabIndex = 105
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Tipo:"
        '
        'COSTOS
        '
        Me.COSTOS.HeaderText = "COSTOS"
        Me.COSTOS.Name = "COSTOS"
        Me.COSTOS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.COSTOS.Width = 35
        '
        'check
        '
        Me.check.HeaderText = "FACTURADO"
        Me.check.Name = "check"
        Me.check.Width = 50
        '
        'NUMERO
        '
        Me.NUMERO.HeaderText = "NUMERO"
        Me.NUMERO.Name = "NUMERO"
        '
        'TIPO
        '
        Me.TIPO.HeaderText = "TIPO"
        Me.TIPO.Name = "TIPO"
        '
        'FECHA
        '
        Me.FECHA.HeaderText = "FECHA"
        Me.FECHA.Name = "FECHA"
        '
        'CLIENTE
        '
        Me.CLIENTE.HeaderText = "CLIENTE"
        Me.CLIENTE.Name = "CLIENTE"
        '
        'DUA
        '
        Me.DUA.HeaderText = "DUA"
        Me.DUA.Name = "DUA"
        '
        'FACTURA
        '
        Me.FACTURA.HeaderText = "FACTURA"
        Me.FACTURA.Name = "FACTURA"
        '
        'TOTAL_GASTOS
        '
        Me.TOTAL_GASTOS.HeaderText = "TOTAL_GASTOS"
        Me.TOTAL_GASTOS.Name = "TOTAL_GASTOS"
        '
        'REFERENCIA
        '
        Me.REFERENCIA.HeaderText = "REFERENCIA"
        Me.REFERENCIA.Name = "REFERENCIA"
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.HeaderText = "DESCRIPCION"
        Me.DESCRIPCION.Name = "DESCRIPCION"
        '
        'DESTINO
        '
        Me.DESTINO.HeaderText = "DESTINO"
        Me.DESTINO.Name = "DESTINO"
        '
        'BULTOS
        '
        Me.BULTOS.HeaderText = "BULTOS"
        Me.BULTOS.Name = "BULTOS"
        '
        'MATRICULA
        '
        Me.MATRICULA.HeaderText = "MATRICULA"
        Me.MATRICULA.Name = "MATRICULA"
        '
        'NOMBRE
        '
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        '
        'PERSONAL_CARGA
        '
        Me.PERSONAL_CARGA.HeaderText = "PERSONAL_CARGA"
        Me.PERSONAL_CARGA.Name = "PERSONAL_CARGA"
        '
        'FOLIO
        '
        Me.FOLIO.HeaderText = "FOLIO"
        Me.FOLIO.Name = "FOLIO"
        '
        'frmPendienteFacturacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1072, 544)
        Me.Controls.Add(Me.cboTipo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.cboBuscar)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cmdExportar)
        Me.Controls.Add(Me.cmdPDF)
        Me.Controls.Add(Me.cmdActualizar)
        Me.Controls.Add(Me.cmdSeleccionarTodos)
        Me.Controls.Add(Me.lstLista)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPendienteFacturacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pendiente facturación"
        CType(Me.lstLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lstLista As System.Windows.Forms.DataGridView
    Private WithEvents cmdSeleccionarTodos As System.Windows.Forms.Button
    Private WithEvents cmdActualizar As System.Windows.Forms.Button
    Public WithEvents cmdPDF As System.Windows.Forms.Button
    Public WithEvents cmdExportar As System.Windows.Forms.Button
    Private lblInfo As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private WithEvents cboBuscar As System.Windows.Forms.ComboBox
    Private txtBuscar As System.Windows.Forms.TextBox
    Private WithEvents cmdBuscar As System.Windows.Forms.Button
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents cboTipo As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents COSTOS As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NUMERO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIPO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FECHA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CLIENTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DUA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FACTURA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTAL_GASTOS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents REFERENCIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIPCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESTINO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BULTOS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MATRICULA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PERSONAL_CARGA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FOLIO As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
