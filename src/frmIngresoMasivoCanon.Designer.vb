<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIngresoMasivoCanon
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIngresoMasivoCanon))
        Me.cmdGenerar = New System.Windows.Forms.Button()
        Me.lstLista = New System.Windows.Forms.DataGridView()
        Me.Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorMercaderia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mes = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.NroRemito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.lstLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdGenerar
        '
        Me.cmdGenerar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenerar.Location = New System.Drawing.Point(12, 444)
        Me.cmdGenerar.Name = "cmdGenerar"
        Me.cmdGenerar.Size = New System.Drawing.Size(117, 33)
        Me.cmdGenerar.TabIndex = 3
        Me.cmdGenerar.Text = "GENERAR"
        Me.cmdGenerar.UseVisualStyleBackColor = True
        '
        'lstLista
        '
        Me.lstLista.AllowUserToAddRows = False
        Me.lstLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lstLista.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cliente, Me.Factura, Me.ValorMercaderia, Me.Mes, Me.NroRemito, Me.Fecha})
        Me.lstLista.Location = New System.Drawing.Point(12, 22)
        Me.lstLista.Name = "lstLista"
        Me.lstLista.Size = New System.Drawing.Size(625, 402)
        Me.lstLista.TabIndex = 2
        '
        'Cliente
        '
        Me.Cliente.HeaderText = "Cliente"
        Me.Cliente.Name = "Cliente"
        Me.Cliente.ReadOnly = True
        '
        'Factura
        '
        Me.Factura.HeaderText = "Factura"
        Me.Factura.Name = "Factura"
        Me.Factura.Width = 80
        '
        'ValorMercaderia
        '
        Me.ValorMercaderia.HeaderText = "Importe U$S *"
        Me.ValorMercaderia.Name = "ValorMercaderia"
        '
        'Mes
        '
        Me.Mes.HeaderText = "Trimestre *"
        Me.Mes.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SETIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
        Me.Mes.Name = "Mes"
        Me.Mes.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Mes.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'NroRemito
        '
        Me.NroRemito.HeaderText = "NroRemito"
        Me.NroRemito.Name = "NroRemito"
        '
        'Fecha
        '
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        '
        'frmIngresoMasivoCanon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(653, 494)
        Me.Controls.Add(Me.cmdGenerar)
        Me.Controls.Add(Me.lstLista)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmIngresoMasivoCanon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ingreso Masivo Canon"
        CType(Me.lstLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdGenerar As System.Windows.Forms.Button
    Friend WithEvents lstLista As System.Windows.Forms.DataGridView
    Friend WithEvents Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Factura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValorMercaderia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mes As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents NroRemito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
