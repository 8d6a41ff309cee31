<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIngresoMasivoAlmacenaje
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIngresoMasivoAlmacenaje))
        Me.lstLista = New System.Windows.Forms.DataGridView()
        Me.Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodAlma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Seguro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CBM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorMercaderia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mes = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Kilos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCostos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NroRemito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdGenerar = New System.Windows.Forms.Button()
        CType(Me.lstLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstLista
        '
        Me.lstLista.AllowUserToAddRows = False
        Me.lstLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lstLista.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cliente, Me.Factura, Me.CodAlma, Me.Importe, Me.Seguro, Me.CBM, Me.ValorMercaderia, Me.Mes, Me.Kilos, Me.TotalCostos, Me.Fecha, Me.NroRemito})
        Me.lstLista.Location = New System.Drawing.Point(21, 23)
        Me.lstLista.Name = "lstLista"
        Me.lstLista.Size = New System.Drawing.Size(1123, 402)
        Me.lstLista.TabIndex = 0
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
        'CodAlma
        '
        Me.CodAlma.HeaderText = "CodAlma *"
        Me.CodAlma.Name = "CodAlma"
        Me.CodAlma.ReadOnly = True
        Me.CodAlma.Width = 85
        '
        'Importe
        '
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.Width = 80
        '
        'Seguro
        '
        Me.Seguro.HeaderText = "Seguro"
        Me.Seguro.Name = "Seguro"
        Me.Seguro.Width = 80
        '
        'CBM
        '
        Me.CBM.HeaderText = "CBM *"
        Me.CBM.Name = "CBM"
        Me.CBM.Width = 80
        '
        'ValorMercaderia
        '
        Me.ValorMercaderia.HeaderText = "ValorMercaderia *"
        Me.ValorMercaderia.Name = "ValorMercaderia"
        '
        'Mes
        '
        Me.Mes.HeaderText = "Mes"
        Me.Mes.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SETIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
        Me.Mes.Name = "Mes"
        Me.Mes.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Mes.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Kilos
        '
        Me.Kilos.HeaderText = "Kilos"
        Me.Kilos.Name = "Kilos"
        '
        'TotalCostos
        '
        Me.TotalCostos.HeaderText = "TotalCostos"
        Me.TotalCostos.Name = "TotalCostos"
        '
        'Fecha
        '
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        '
        'NroRemito
        '
        Me.NroRemito.HeaderText = "NroRemito"
        Me.NroRemito.Name = "NroRemito"
        '
        'cmdGenerar
        '
        Me.cmdGenerar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenerar.Location = New System.Drawing.Point(21, 455)
        Me.cmdGenerar.Name = "cmdGenerar"
        Me.cmdGenerar.Size = New System.Drawing.Size(94, 33)
        Me.cmdGenerar.TabIndex = 1
        Me.cmdGenerar.Text = "GENERAR"
        Me.cmdGenerar.UseVisualStyleBackColor = True
        '
        'frmIngresoMasivoAlmacenaje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1183, 541)
        Me.Controls.Add(Me.cmdGenerar)
        Me.Controls.Add(Me.lstLista)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmIngresoMasivoAlmacenaje"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sof"
        CType(Me.lstLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lstLista As System.Windows.Forms.DataGridView
    Friend WithEvents cmdGenerar As System.Windows.Forms.Button
    Friend WithEvents Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Factura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodAlma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Seguro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CBM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValorMercaderia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mes As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Kilos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalCostos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NroRemito As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
