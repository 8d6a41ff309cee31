''' <summary>
''' The main window: its menu opens each screen.
''' </summary>
Public Class frmPrincipal

    Private Sub mnuClientes_Click(sender As Object, e As EventArgs) Handles mnuClientes.Click
        frmCliente.Show()
    End Sub

    Private Sub mnuNuevoRemito_Click(sender As Object, e As EventArgs) Handles mnuNuevoRemito.Click
        ' vaciarCampos sets esModificacion to False, so the note is saved as a new one.
        frmRemito.vaciarCampos()
        frmRemito.Show()
    End Sub

    Private Sub mnuListaRemitos_Click(sender As Object, e As EventArgs) Handles mnuListaRemitos.Click
        frmListaRemitos.Show()
    End Sub

    Private Sub mnuPendienteFacturacion_Click(sender As Object, e As EventArgs) Handles mnuPendienteFacturacion.Click
        frmPendienteFacturacion.Show()
    End Sub

    Private Sub mnuMasivoAlmacenaje_Click(sender As Object, e As EventArgs) Handles mnuMasivoAlmacenaje.Click
        frmIngresoMasivoAlmacenaje.Show()
    End Sub

    Private Sub mnuMasivoCanon_Click(sender As Object, e As EventArgs) Handles mnuMasivoCanon.Click
        frmIngresoMasivoCanon.Show()
    End Sub

End Class
