''' <summary>
''' Exercises frmCliente through its public click handlers on the emptied test database, reading
''' results from its ListView and from the cliente table. The form keeps an editing state: Modificar
''' loads the selected row, and the next Ingresar saves it as an edit. A delete in between turns
''' that save back into a plain insert. Also covered are the refusals for empty, duplicate and
''' unselected input, the storage-code combo and the name search.
''' </summary>
Public Class ClienteTests

    ''' <summary>
    ''' All cells of one row as text, the item's own text at index 0.
    ''' </summary>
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
        ' Sixteen cells in all. Positions 1, 8 and 12 carry the name, city and canon amount typed
        ' above, and 13 and 14 read NO and SI.
        Assert.Equal(16, frm.lstLista.Items(0).SubItems.Count)
        Assert.Equal({"Acme", "Colonia", "300", "NO", "SI"}, Celdas(frm, 0).Where(Function(t, i) {1, 8, 12, 13, 14}.Contains(i)).ToArray())
        ' Saving a client also adds its name to the sender list of the default frmRemito.
        Assert.Contains("Acme", My.MyProject.Forms.frmRemito.cboSres.Items.Cast(Of String)())

        ' The receipt mail has no visible box, and an edit keeps it.
        Ejecutar("update cliente set mail_recibo='recibos@acme.uy'")
        ' The list is reloaded before a row is picked, so the edit starts from the row as stored.
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        frm.lstLista.Items(0).Selected = True
        ' Loads the selected row into the boxes; the next CmdIngresarClick saves it as an edit and
        ' reports "Se modificó cliente".
        frm.CmdModificarClick(Nothing, EventArgs.Empty)
        Assert.Equal("Colonia", frm.txtCiudad.Text)
        frm.txtCiudad.Text = "Montevideo"
        Assert.Equal({"Se modificó cliente"}, Mensajes(Sub() frm.CmdIngresarClick(Nothing, EventArgs.Empty)))
        Assert.Equal("Montevideo", Celdas(frm, 0)(8))
        Assert.Equal("recibos@acme.uy", Ejecutar("select mail_recibo from cliente"))

        ' Opened for editing and then deleted: the next save adds a new client.
        frm.lstLista.Items(0).Selected = True
        frm.CmdModificarClick(Nothing, EventArgs.Empty)
        ' The delete, answered Yes, drops the editing state. Saving Beta is then a new insert with
        ' no message, and Acme is gone from the list.
        Mensajes(Sub() frm.CmdEliminarClick(Nothing, EventArgs.Empty), DialogResult.Yes)
        frm.txtNombre.Text = "Beta"
        Assert.Empty(Mensajes(Sub() frm.CmdIngresarClick(Nothing, EventArgs.Empty)))
        Assert.Equal({"Beta"}, frm.lstLista.Items.Cast(Of ListViewItem)().Select(Function(item) item.SubItems(1).Text))
        frm.Close()
    End Sub

    <Fact>
    Sub PideNombreRechazaRepetidosYPideSeleccion()
        Reiniciar()
        Dim frm As New frmCliente
        frm.Show()
        ' An empty name is refused first. A second Acme is refused as a duplicate, and Eliminar
        ' and Modificar with nothing selected stop at a message, so one client remains.
        Assert.Equal({"Debe indicar un nombre"}, Mensajes(Sub() frm.CmdIngresarClick(Nothing, EventArgs.Empty)))
        frm.txtNombre.Text = "Acme"
        frm.CmdIngresarClick(Nothing, EventArgs.Empty)
        frm.txtNombre.Text = "Acme"
        Assert.Equal({"Ya existe ese cliente"}, Mensajes(Sub() frm.CmdIngresarClick(Nothing, EventArgs.Empty)))
        Assert.Equal({"No hay items seleccionados"}, Mensajes(Sub() frm.CmdEliminarClick(Nothing, EventArgs.Empty)))
        Assert.Equal({"No hay items seleccionados"}, Mensajes(Sub() frm.CmdModificarClick(Nothing, EventArgs.Empty)))
        Assert.Equal(1, frm.lstLista.Items.Count)
        frm.Close()
    End Sub

    <Fact>
    Sub ElCodigoDeAlmacenajeTraeDescripcionYMonto()
        Reiniciar()
        NuevoCosto("501", "ALMACENAJE GENERAL", 2, 12)
        NuevoCosto("101", "FLETE", 3, 30)
        Dim frm As New frmCliente
        frm.Show()
        ' Of the two costs only 501 is offered in the storage-code combo.
        Assert.Equal({"501"}, frm.cboCodAlma.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray())
        frm.cboCodAlma.SelectedIndex = 0
        ' Picking it fills the description label and the quoted amount from the cost's own costo,
        ' 12.
        Assert.Equal({"ALMACENAJE GENERAL", "12"}, {frm.lblCostoNombre.Text, frm.txtAlmaCotizado.Text})
        frm.Close()
    End Sub

    <Fact>
    Sub BuscaPorPrefijoDelNombre()
        Reiniciar()
        Dim frm As New frmCliente
        frm.Show()
        For Each nombre In {"Beta", "Acme Sur", "Acme"}
            frm.txtNombre.Text = nombre
            frm.CmdIngresarClick(Nothing, EventArgs.Empty)
        Next
        frm.txtBuscar.Text = "Acme"
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        ' Beta is left out, and the two Acme names come back as Acme, Acme Sur, not in the order
        ' they were saved.
        Assert.Equal({"Acme", "Acme Sur"}, frm.lstLista.Items.Cast(Of ListViewItem)().Select(Function(item) item.SubItems(1).Text).ToArray())
        frm.Close()
    End Sub

End Class
