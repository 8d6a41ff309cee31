<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjuntarCosto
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
        Me.lblRemito = New System.Windows.Forms.Label()
        Me.cboRemito = New System.Windows.Forms.ComboBox()
        Me.lblCosto = New System.Windows.Forms.Label()
        Me.cboCosto = New System.Windows.Forms.ComboBox()
        Me.lblMonto = New System.Windows.Forms.Label()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.lstLista = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'lblRemito
        '
        Me.lblRemito.Location = New System.Drawing.Point(12, 15)
        Me.lblRemito.Size = New System.Drawing.Size(70, 13)
        Me.lblRemito.Text = "REMITO:"
        Me.lblRemito.Name = "lblRemito"
        '
        'cboRemito
        '
        Me.cboRemito.Location = New System.Drawing.Point(90, 12)
        Me.cboRemito.Size = New System.Drawing.Size(120, 21)
        Me.cboRemito.TabIndex = 0
        Me.cboRemito.Name = "cboRemito"
        '
        'lblCosto
        '
        Me.lblCosto.Location = New System.Drawing.Point(12, 45)
        Me.lblCosto.Size = New System.Drawing.Size(70, 13)
        Me.lblCosto.Text = "COSTO:"
        Me.lblCosto.Name = "lblCosto"
        '
        'cboCosto
        '
        Me.cboCosto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCosto.Location = New System.Drawing.Point(90, 42)
        Me.cboCosto.Size = New System.Drawing.Size(340, 21)
        Me.cboCosto.TabIndex = 1
        Me.cboCosto.Name = "cboCosto"
        '
        'lblMonto
        '
        Me.lblMonto.Location = New System.Drawing.Point(12, 75)
        Me.lblMonto.Size = New System.Drawing.Size(70, 13)
        Me.lblMonto.Text = "MONTO:"
        Me.lblMonto.Name = "lblMonto"
        '
        'txtMonto
        '
        Me.txtMonto.BackColor = System.Drawing.SystemColors.Info
        Me.txtMonto.Location = New System.Drawing.Point(90, 72)
        Me.txtMonto.Size = New System.Drawing.Size(120, 20)
        Me.txtMonto.TabIndex = 2
        Me.txtMonto.Name = "txtMonto"
        '
        'cmdAgregar
        '
        Me.cmdAgregar.Location = New System.Drawing.Point(230, 68)
        Me.cmdAgregar.Size = New System.Drawing.Size(95, 28)
        Me.cmdAgregar.Text = "AGREGAR"
        Me.cmdAgregar.UseVisualStyleBackColor = True
        Me.cmdAgregar.TabIndex = 3
        Me.cmdAgregar.Name = "cmdAgregar"
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Location = New System.Drawing.Point(335, 68)
        Me.cmdEliminar.Size = New System.Drawing.Size(95, 28)
        Me.cmdEliminar.Text = "ELIMINAR"
        Me.cmdEliminar.UseVisualStyleBackColor = True
        Me.cmdEliminar.TabIndex = 4
        Me.cmdEliminar.Name = "cmdEliminar"
        '
        'lstLista
        '
        Me.lstLista.FullRowSelect = True
        Me.lstLista.GridLines = True
        Me.lstLista.HideSelection = False
        Me.lstLista.MultiSelect = False
        Me.lstLista.View = System.Windows.Forms.View.Details
        Me.lstLista.Location = New System.Drawing.Point(12, 110)
        Me.lstLista.Size = New System.Drawing.Size(560, 240)
        Me.lstLista.TabIndex = 5
        Me.lstLista.Name = "lstLista"
        '
        'frmAdjuntarCosto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 362)
        Me.Controls.Add(Me.lstLista)
        Me.Controls.Add(Me.cmdEliminar)
        Me.Controls.Add(Me.cmdAgregar)
        Me.Controls.Add(Me.txtMonto)
        Me.Controls.Add(Me.lblMonto)
        Me.Controls.Add(Me.cboCosto)
        Me.Controls.Add(Me.lblCosto)
        Me.Controls.Add(Me.cboRemito)
        Me.Controls.Add(Me.lblRemito)
        Me.Name = "frmAdjuntarCosto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Costos del remito"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRemito As System.Windows.Forms.Label
    Friend WithEvents cboRemito As System.Windows.Forms.ComboBox
    Friend WithEvents lblCosto As System.Windows.Forms.Label
    Friend WithEvents cboCosto As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonto As System.Windows.Forms.Label
    Friend WithEvents txtMonto As System.Windows.Forms.TextBox
    Friend WithEvents cmdAgregar As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents lstLista As System.Windows.Forms.ListView
End Class
