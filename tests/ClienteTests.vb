Public Class ClienteTests

    Private Function Celdas(frm As frmCliente, fila As Integer) As String()
        Return frm.lstLista.Items(fila).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
    End Function

    <Fact>
    Sub SeIngresaModificaYEliminaUnCliente()
        Reiniciar()
        Dim frm As New frmCliente
        frm.Show()
        frm.txtNombre.Text = "Acme"
        frm.txtCiudad.Text = "Colonia"
        frm.chkCanon.Checked = True
        frm.txtCanon.Text = "300"
        frm.CmdIngresarClick(Nothing, EventArgs.Empty)
        Assert.Equal(1, frm.lstLista.Items.Count)
        Assert.Equal(15, frm.lstLista.Items(0).SubItems.Count)
        Assert.Equal({"Acme", "Colonia", "300", "NO", "SI"}, Celdas(frm, 0).Where(Function(t, i) {1, 8, 12, 13, 14}.Contains(i)).ToArray())
        Assert.Contains("Acme", My.MyProject.Forms.frmRemito.cboSres.Items.Cast(Of String)())

        frm.lstLista.Items(0).Selected = True
        frm.CmdModificarClick(Nothing, EventArgs.Empty)
        Assert.Equal("Colonia", frm.txtCiudad.Text)
        frm.txtCiudad.Text = "Montevideo"
        Assert.Equal({"Se modificó cliente"}, Mensajes(Sub() frm.CmdIngresarClick(Nothing, EventArgs.Empty)))
        Assert.Equal("Montevideo", Celdas(frm, 0)(8))
        Assert.Equal(1, New pCliente().ListarClientes("").Count)

        frm.lstLista.Items(0).Selected = True
        Mensajes(Sub() frm.CmdEliminarClick(Nothing, EventArgs.Empty), DialogResult.Yes)
        Assert.Equal(0, frm.lstLista.Items.Count)
        Assert.Empty(New pCliente().ListarClientes(""))
        frm.Close()
    End Sub

End Class
