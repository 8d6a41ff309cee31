Imports System.Drawing.Printing

Public Class RemitoTests

    <Fact>
    Sub UnRemitoNuevoTomaElSiguienteNumeroYGuardaSusCostos()
        Reiniciar()
        Dim flete As Integer = NuevoCosto("101", "FLETE", 1)
        ' Remito 4 gets a freight cost of 50 and an EGRESO remito is numbered 9; the save below
        ' expects 5, so a new INGRESO takes the next number after the highest INGRESO, not the
        ' highest number overall.
        NuevoCostoRemito(NuevoRemito("INGRESO", "Acme", "4"), flete, "50")
        NuevoRemito("EGRESO", "Acme", "9")
        Call New pCliente().ingresarCliente(New Cliente With {.propNombre = "Acme"})

        Dim frm As New frmRemito
        frm.Show()
        frm.vaciarCampos()
        frm.cboTipo.Text = "INGRESO"
        frm.cboSres.Text = "Acme"
        ' Choosing the type and the client fills the cost grid from remito 4, the INGRESO remito
        ' of Acme: code, description and the amount 50 in one row.
        Assert.Equal({"101", "FLETE", "50"}, frm.dgvCostos.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value).ToArray())
        ' The copied amount is changed to 75 for the new remito only; the check below that remito
        ' 4 still totals 50 shows the edit does not reach the remito it came from.
        frm.dgvCostos.Rows(0).Cells("MONTO").Value = "75"
        frm.txtReferencia.Text = "R-77"
        ' Saving reports the assigned number, 4 + 1 = 5, and also writes it into txtId.
        Assert.Equal({"Se guardó el remito 5"}, Mensajes(Sub() frm.CmdGuardarClick(Nothing, EventArgs.Empty)))

        Assert.Equal("5", frm.txtId.Text)
        Dim guardado As Remito = New pRemito().obtenerRemitoPorId("5", False)
        Assert.Equal({"INGRESO", "Acme", "R-77"}, {guardado.Tipo, guardado.Sres, guardado.Referencia})
        Assert.Equal(75.0, guardado.TotalCostos)
        Assert.Equal(50.0, New pRemito().obtenerRemitoPorId("4", False).TotalCostos)
        frm.Close()
    End Sub

    <Fact>
    Sub UnRemitoAbiertoDesdeLaListaConservaSuNumeroSuTipoYElCostoDeCadaFila()
        Reiniciar()
        Dim flete As Integer = NuevoCosto("101", "FLETE", 1)
        NuevoCostoRemito(NuevoRemito("INGRESO", "Acme"), flete, "20")
        ' The literal 1 relies on the first remito after Reiniciar having id 1, so remito 1 ends
        ' with FLETE 20 and ESTIBA 40.
        NuevoCostoRemito(1, NuevoCosto("102", "ESTIBA", 1), "40")
        Dim lista As New frmListaRemitos
        lista.Show()
        lista.CmdBuscarClick(Nothing, EventArgs.Empty)
        ' An item of the list must be selected before seleccionar opens it in the default
        ' frmRemito instance.
        Ctl(Of ListView)(lista, "lstLista").Items(0).Selected = True
        lista.seleccionar()

        Dim frm As frmRemito = My.MyProject.Forms.frmRemito
        Assert.Equal({"1", "Acme", "INGRESO", "REF-Acme", "ZF Acme"}, {frm.txtId.Text, frm.cboSres.Text, frm.cboTipo.Text, frm.txtReferencia.Text, frm.cboEmpresa.Text})
        ' An opened remito keeps its type locked; vaciarCampos below unlocks it again.
        Assert.False(frm.cboTipo.Enabled)
        ' Sorting by description puts FLETE in row 1 whatever order the grid loaded in, so the
        ' edit below always targets the freight cost.
        frm.dgvCostos.Sort(frm.DESCRIPCION, ComponentModel.ListSortDirection.Ascending)
        Assert.Equal({"ESTIBA", "FLETE"}, Columna(frm.dgvCostos, "DESCRIPCION"))
        frm.txtReferencia.Text = "R-2"
        frm.dgvCostos.Rows(1).Cells("MONTO").Value = "30"
        Mensajes(Sub() frm.CmdGuardarClick(Nothing, EventArgs.Empty))

        Assert.Equal("1", frm.txtId.Text)
        Assert.Equal("R-2", New pRemito().obtenerRemitoPorId("1", False).Referencia)
        ' Each cost row keeps its own amount: the freight cost of the remito now holds 30 in
        ' monto_personalizado.
        Assert.Equal("30", Ejecutar("select monto_personalizado from costo_remito where id_costo=@p0", flete))
        NuevoCostoRemito(1, flete, "5")
        ' Calling seleccionar again reloads the open form from the database, so the third cost
        ' added just above shows as a third row.
        lista.seleccionar()
        Assert.Equal(3, frm.dgvCostos.RowCount)
        frm.vaciarCampos()
        Assert.True(frm.cboTipo.Enabled)
        frm.Close()
        lista.Close()
    End Sub

    <Fact>
    Sub SinClienteNoSeGuardaNada()
        Reiniciar()
        Dim frm As New frmRemito
        frm.Show()
        frm.vaciarCampos()
        frm.cboTipo.Text = "INGRESO"
        Assert.Equal({"Debe indicar un cliente"}, Mensajes(Sub() frm.CmdGuardarClick(Nothing, EventArgs.Empty)))
        Assert.Empty(New pRemito().obtenerRemitos("", "", "", "", "TODOS"))
        frm.Close()
    End Sub

    ''' <summary>
    ''' The form on INGRESO 1 of Acme, opened, with a freight cost of 20.
    ''' </summary>
    Private Function RemitoAbierto() As frmRemito
        Reiniciar()
        NuevoCostoRemito(NuevoRemito("INGRESO", "Acme"), NuevoCosto("101", "FLETE", 1), "20")
        ' esModificacion is set before the form is built so that the form works on stored remito 1
        ' rather than a new one.
        esModificacion = True
        Dim frm As New frmRemito
        frm.txtId.Text = "1"
        Return frm
    End Function

    <Fact>
    Sub ElPdfLlevaLosCamposYCostosYSeRehaceTrasUnError()
        Dim frm As frmRemito = RemitoAbierto()
        frm.cboSres.Text = "Acme"
        frm.txtReferencia.Text = "R-9"
        Dim pdf As String = Path.GetDirectoryName(GetType(frmRemito).Assembly.Location) & "\Remitos\remito1.pdf"
        ' Holding the target PDF open with FileShare.None makes writing it fail, and the handler
        ' must report a single ERROR! message instead of throwing.
        Using visor As New FileStream(pdf, FileMode.OpenOrCreate, FileAccess.Read, FileShare.None)
            Assert.StartsWith("ERROR!", Mensajes(Sub() frm.CmdPDFClick(Nothing, EventArgs.Empty)).Single())
        End Using
        frm.dgvCostos.Rows(0).Cells("MONTO").Value = ""
        ' An empty amount is a second failure path, which must also end in one ERROR! message.
        Assert.StartsWith("ERROR!", Mensajes(Sub() frm.CmdPDFClick(Nothing, EventArgs.Empty)).Single())
        frm.dgvCostos.Rows(0).Cells("MONTO").Value = "20"
        ' After both errors the same file is written on the next call, so the output depends only
        ' on the current state of the form.
        frm.CmdPDFClick(Nothing, EventArgs.Empty)
        Dim texto As String = TextoPdf(pdf)
        Assert.Contains("REFERENCIA: R-9", texto)
        Assert.Contains("REMITO: 1", texto)
        ' Code, description and amount of a cost share one printed line, separated by spaces.
        Assert.Matches("101 +FLETE +20", texto)
        Assert.Contains("TOTAL: 20", texto)
    End Sub

    <Fact>
    Sub LosCostosAdjuntadosSeVenAlVolverSinPerderLoEscrito()
        Dim frm As frmRemito = RemitoAbierto()
        NuevoCosto("102", "ESTIBA", 1)
        frm.dgvCostos.Rows(0).Cells("MONTO").Value = "77"
        ' The timer fires while CmdCostosClick waits on frmAdjuntarCosto; it stops itself, adds
        ' ESTIBA for 40 and closes the dialog so that the call can return.
        Using reloj As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler reloj.Tick, Sub()
                                       For Each adjuntar In Application.OpenForms.OfType(Of frmAdjuntarCosto)().ToList()
                                           reloj.Stop()
                                           adjuntar.cboCosto.Text = "102 - ESTIBA"
                                           adjuntar.txtMonto.Text = "40"
                                           adjuntar.CmdAgregarClick(Nothing, EventArgs.Empty)
                                           adjuntar.Close()
                                       Next
                                   End Sub
            frm.CmdCostosClick(Nothing, EventArgs.Empty)
        End Using
        ' The unsaved 77 typed before opening the dialog survives the reload, and the new cost
        ' follows it.
        Assert.Equal({"77", "40"}, Columna(frm.dgvCostos, "MONTO"))
    End Sub

    <Fact>
    Sub EliminarBorraElRemitoYSusCostos()
        Dim frm As frmRemito = RemitoAbierto()
        frm.cboTipo.Text = "INGRESO"
        ' DialogResult.Yes answers the confirmation; both counts must be zero, so deleting the
        ' remito also removes its cost rows.
        Mensajes(Sub() frm.CmdEliminarClick(Nothing, EventArgs.Empty), DialogResult.Yes)
        Assert.Equal({0L, 0L}, {Ejecutar("select count(*) from remito"), Ejecutar("select count(*) from costo_remito")})
    End Sub

    ''' <summary>
    ''' Draws the page as the print handler does and tells whether the first cost's code and the
    ''' total are drawn (the table's header and rules lie outside both boxes).
    ''' </summary>
    Private Function HayCostosImpresos(frm As frmRemito) As Boolean
        Using hoja As New Bitmap(850, 1150), g As Graphics = Graphics.FromImage(hoja)
            g.Clear(Color.White)
            ' The print handler is called directly, with no sender, on an 850 by 1150 bitmap that
            ' serves as the page.
            frm.DocumentoPrintPage(Nothing, New PrintPageEventArgs(g, New Rectangle(0, 0, 850, 1150), New Rectangle(0, 0, 850, 1150), Nothing))
            ' tinta tells whether any pixel in the box from x0 to x1 - 1 and from y0 to y1 - 1 is
            ' not white.
            Dim tinta = Function(x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer) Enumerable.Range(x0, x1 - x0).Any(
                            Function(x) Enumerable.Range(y0, y1 - y0).Any(Function(y) hoja.GetPixel(x, y).ToArgb() <> Color.White.ToArgb()))
            ' Both boxes must hold ink: the left strip at y 770 to 779 for the first cost's code,
            ' and x 520 to 599, y 805 to 829 for the total.
            Return tinta(20, 770, 60, 780) AndAlso tinta(520, 805, 600, 830)
        End Using
    End Function

    <Fact>
    Sub ElTotalDeCostosSeImprimeSoloSinDepositoNiAduana()
        Dim frm As frmRemito = RemitoAbierto()
        Assert.True(HayCostosImpresos(frm))
        ' Ticking chkAduana must leave both the cost line and the total unprinted.
        frm.chkAduana.Checked = True
        Assert.False(HayCostosImpresos(frm))
    End Sub

End Class
