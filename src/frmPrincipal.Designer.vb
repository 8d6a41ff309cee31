<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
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
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNuevoRemito = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListaRemitos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPendienteFacturacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasivoAlmacenaje = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasivoCanon = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClientes, Me.mnuNuevoRemito, Me.mnuListaRemitos, Me.mnuPendienteFacturacion, Me.mnuMasivoAlmacenaje, Me.mnuMasivoCanon})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Size = New System.Drawing.Size(1000, 24)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        '
        'mnuClientes
        '
        Me.mnuClientes.Text = "Clientes"
        Me.mnuClientes.Name = "mnuClientes"
        '
        'mnuNuevoRemito
        '
        Me.mnuNuevoRemito.Text = "Nuevo remito"
        Me.mnuNuevoRemito.Name = "mnuNuevoRemito"
        '
        'mnuListaRemitos
        '
        Me.mnuListaRemitos.Text = "Lista de remitos"
        Me.mnuListaRemitos.Name = "mnuListaRemitos"
        '
        'mnuPendienteFacturacion
        '
        Me.mnuPendienteFacturacion.Text = "Pendiente de facturación"
        Me.mnuPendienteFacturacion.Name = "mnuPendienteFacturacion"
        '
        'mnuMasivoAlmacenaje
        '
        Me.mnuMasivoAlmacenaje.Text = "Ingreso masivo almacenaje"
        Me.mnuMasivoAlmacenaje.Name = "mnuMasivoAlmacenaje"
        '
        'mnuMasivoCanon
        '
        Me.mnuMasivoCanon.Text = "Ingreso masivo canon"
        Me.mnuMasivoCanon.Name = "mnuMasivoCanon"
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 450)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IxraTec"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNuevoRemito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListaRemitos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPendienteFacturacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasivoAlmacenaje As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasivoCanon As System.Windows.Forms.ToolStripMenuItem
End Class
