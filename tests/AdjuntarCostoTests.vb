''' <summary>
''' Drives frmAdjuntarCosto through its public handlers on the emptied test database. A cost line
''' added to note 1 shows in the list and in the note's billing total, and deleting it after a Yes
''' answer takes it out of both. Without a chosen cost or a selected row, the form only shows a
''' message and writes nothing.
''' </summary>
Public Class AdjuntarCostoTests

    <Fact>
    Sub UnCostoAgregadoCuentaEnElTotalYAlEliminarloDejaDeContar()
        Reiniciar()
        NuevoCosto("101", "FLETE", 1)
        NuevoRemito("INGRESO", "Acme")
        Dim frm As New frmAdjuntarCosto
        frm.Show()
        frm.cboRemito.Text = "1"
        ' The combo text joins code and description with " - ", which is how cost 101 FLETE is
        ' offered.
        frm.cboCosto.Text = "101 - FLETE"
        frm.txtMonto.Text = "40"
        frm.CmdAgregarClick(Nothing, EventArgs.Empty)
        ' Skip(1) drops the row's first cell, so the three checked cells are code, description and
        ' amount.
        Assert.Equal({"101", "FLETE", "40"}, frm.lstLista.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Select(Function(s) s.Text).ToArray())
        ' The single note's billing total is its only cost line, 40.
        Assert.Equal(40.0, New pRemito().obtenerRemitosFacturacion()(0).TotalCostos)

        frm.lstLista.Items(0).Selected = True
        Mensajes(Sub() frm.CmdEliminarClick(Nothing, EventArgs.Empty), DialogResult.Yes)
        Assert.Equal(0, frm.lstLista.Items.Count)
        Assert.Equal(0.0, New pRemito().obtenerRemitosFacturacion()(0).TotalCostos)
        frm.Close()
    End Sub

    <Fact>
    Sub SinCostoElegidoOSinFilaNoSeEscribeNada()
        Reiniciar()
        NuevoRemito("INGRESO", "Acme")
        Dim frm As New frmAdjuntarCosto
        frm.Show()
        frm.cboRemito.Text = "1"
        frm.txtMonto.Text = "40"
        Assert.Equal({"Debe indicar el número de remito y el costo"}, Mensajes(Sub() frm.CmdAgregarClick(Nothing, EventArgs.Empty)))
        Assert.Equal({"No hay items seleccionados"}, Mensajes(Sub() frm.CmdEliminarClick(Nothing, EventArgs.Empty)))
        ' Neither click wrote a row; MySQL's count(*) comes back as a Long, hence 0L.
        Assert.Equal(0L, Ejecutar("select count(*) from costo_remito"))
        frm.Close()
    End Sub

End Class
