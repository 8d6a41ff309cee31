''' <summary>
''' Covers frmPendienteFacturacion, whose grid lists the notes without an invoice, highest number
''' first, with each note's cost total. Actualizar bills the checked rows and also stores invoice
''' numbers typed on unchecked rows, and Button3Click reloads the list. The search and cboTipo
''' filter the rows, and the COSTOS cell opens frmAdjuntarCosto. The PDF and CSV are read back from
''' the working folder, and the CSV keeps its notes after the grid is filtered or updated.
''' </summary>
Public Class PendienteTests

    ''' <summary>
    ''' Four notes, two of them with costs: INGRESO 1 and 2 and EGRESO 3 of Acme, ALMACENAJE 4 of Beta.
    ''' </summary>
    Private Function Preparar() As frmPendienteFacturacion
        Reiniciar()
        Dim flete As Integer = NuevoCosto("101", "FLETE", 1)
        NuevoCostoRemito(NuevoRemito("INGRESO", "Acme"), flete, "10")
        NuevoCostoRemito(NuevoRemito("INGRESO", "Acme"), flete, "25")
        ' Note 2 gets a second freight line, so its total is 25 + 5 = 30.
        NuevoCostoRemito(2, flete, "5")
        NuevoRemito("EGRESO", "Acme", "3")
        NuevoRemito("ALMACENAJE", "Beta", "4")
        Dim frm As New frmPendienteFacturacion
        frm.Show()
        Return frm
    End Function

    Private Function Lista(frm As Form) As DataGridView
        Return Ctl(Of DataGridView)(frm, "lstLista")
    End Function

    Private Function Columna(frm As frmPendienteFacturacion, nombre As String) As String()
        Return Base.Columna(Lista(frm), nombre)
    End Function

    Private Function Fila(frm As frmPendienteFacturacion, numero As Integer) As DataGridViewRow
        ' IndexOf gives -1 when no row shows that number, and Rows(-1) then throws.
        Return Lista(frm).Rows(Array.IndexOf(Columna(frm, "NUMERO"), "" & numero))
    End Function

    <Fact>
    Sub ListaLosPendientesYActualizarFacturaLosMarcados()
        Dim frm As frmPendienteFacturacion = Preparar()
        Assert.Equal({"4", "3", "2", "1"}, Columna(frm, "NUMERO"))
        ' Note 4 has no costs, note 3 none, note 2 has 30 and note 1 has 10.
        Assert.Equal({"0", "0", "30", "10"}, Columna(frm, "TOTAL_GASTOS"))
        ' The COSTOS cell is filled even on note 4, which has no cost lines.
        Assert.NotNull(Lista(frm).Rows(0).Cells("COSTOS").Value)

        Fila(frm, 2).Cells("check").Value = True
        Fila(frm, 1).Cells("FACTURA").Value = "F-9"
        Assert.Equal({"Se actualizaron los datos"}, Mensajes(Sub() frm.CmdActualizarClick(Nothing, EventArgs.Empty)))
        ' Reloads the list: billed note 2 is gone, while unchecked note 1 stays yet keeps the F-9
        ' typed on it.
        frm.Button3Click(Nothing, EventArgs.Empty)
        Assert.Equal({"4", "3", "1"}, Columna(frm, "NUMERO"))
        Assert.Equal("F-9", New pRemito().obtenerRemitoPorId("1", False).Factura)
        ' A billed note that a search finds stays hidden when a tipo is chosen.
        Ctl(Of Control)(frm, "cboBuscar").Text = "NUMERO"
        Ctl(Of Control)(frm, "txtBuscar").Text = "2"
        Mensajes(Sub() frm.CmdBuscarClick(Nothing, EventArgs.Empty))
        ' Setting the text alone refilters the rows; no button is clicked before the check.
        Ctl(Of Control)(frm, "cboTipo").Text = "INGRESO"
        Assert.Empty(Columna(frm, "NUMERO"))
        frm.Close()
    End Sub

    <Fact>
    Sub BuscaFiltraPorTipoYDaVueltaLasMarcas()
        Dim frm As frmPendienteFacturacion = Preparar()
        Ctl(Of Control)(frm, "cboBuscar").Text = "NUMERO"
        Ctl(Of Control)(frm, "txtBuscar").Text = ""
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        ' An empty NUMERO search lists all four pending notes.
        Assert.Equal(4, Lista(frm).Rows.Count)

        Ctl(Of Control)(frm, "cboBuscar").Text = "CLIENTE"
        Ctl(Of Control)(frm, "txtBuscar").Text = "Ac"
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        Assert.Equal({"3", "2", "1"}, Columna(frm, "NUMERO"))
        Ctl(Of Control)(frm, "cboTipo").Text = "EGRESO"
        ' Choosing EGRESO narrows Acme's three found notes to note 3 without another search.
        Assert.Equal({"3"}, Columna(frm, "NUMERO"))

        Ctl(Of Control)(frm, "cboBuscar").Text = "REFERENCIA"
        Ctl(Of Control)(frm, "txtBuscar").Text = "REF-Beta"
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        ' NuevoRemito gave Beta's note the reference REF-Beta.
        Assert.Equal({"4"}, Columna(frm, "NUMERO"))
        Ctl(Of Control)(frm, "txtBuscar").Text = "NADA"
        Assert.Equal({"No hay remitos sin facturar para esa búsqueda"}, Mensajes(Sub() frm.CmdBuscarClick(Nothing, EventArgs.Empty)))
        ' After the failed search, Actualizar reports nothing to update.
        Assert.Equal({"No hay items para actualizar"}, Mensajes(Sub() frm.CmdActualizarClick(Nothing, EventArgs.Empty)))

        frm.Button3Click(Nothing, EventArgs.Empty)
        Lista(frm).Rows(0).Cells("check").Value = True
        frm.CmdSeleccionarTodosClick(Nothing, EventArgs.Empty)
        Assert.Equal({"False", "True", "True", "True"}, Columna(frm, "check"))
        frm.Close()
    End Sub

    <Fact>
    Sub LosRemitosDeDistintoTipoConElMismoNumeroSeListanYFacturanAparte()
        Reiniciar()
        NuevoCostoRemito(NuevoRemito("INGRESO", "Acme"), NuevoCosto("101", "FLETE", 1), "10")
        NuevoRemito("EGRESO", "Acme", "1")
        Dim frm As New frmPendienteFacturacion
        frm.Show()
        Assert.Equal({"EGRESO", "INGRESO"}, Columna(frm, "TIPO").OrderBy(Function(t) t))
        ' The EGRESO has no cost line of its own, yet shows the 10 of the INGRESO with the same
        ' number.
        Assert.Equal({"10", "10"}, Columna(frm, "TOTAL_GASTOS"))
        Dim ingreso As DataGridViewRow = Lista(frm).Rows(Array.IndexOf(Columna(frm, "TIPO"), "INGRESO"))
        ingreso.Cells("check").Value = True
        ingreso.Cells("FACTURA").Value = "F-1"
        Mensajes(Sub() frm.CmdActualizarClick(Nothing, EventArgs.Empty))
        frm.Button3Click(Nothing, EventArgs.Empty)
        ' Billing only the INGRESO row leaves the EGRESO listed with an empty FACTURA.
        Assert.Equal({"EGRESO"}, Columna(frm, "TIPO"))
        Assert.Equal({""}, Columna(frm, "FACTURA"))
        frm.Close()
    End Sub

    <Fact>
    Sub LaCeldaCostosAbreElRemitoEnAdjuntarCosto()
        Dim frm As frmPendienteFacturacion = Preparar()
        ' Column 0, row 2: with rows 4, 3, 2, 1 that is note 2, whose two freight lines show in
        ' the form that opens.
        Manejador(frm, "lstLista_CellContentClick", New DataGridViewCellEventArgs(0, 2))()
        Dim adjuntar As frmAdjuntarCosto = My.MyProject.Forms.frmAdjuntarCosto
        Assert.Equal("2", adjuntar.cboRemito.Text)
        Assert.Equal(2, adjuntar.lstLista.Items.Count)
        adjuntar.Close()
        frm.Close()
    End Sub

    <Fact>
    Sub ExportaLaPlanillaPdfYElCsvConElTotalDeCadaRemito()
        Dim frm As frmPendienteFacturacion = Preparar()
        Dim pdf As String = ArchivoNuevo(Sub() frm.CmdPDFClick(Nothing, EventArgs.Empty), "*PlanillaFacturacion.pdf")
        ' Opening with FileShare.None succeeds only if no handle is left open on the PDF.
        File.Open(pdf, FileMode.Open, FileAccess.Read, FileShare.None).Close()
        Dim texto As String = TextoPdf(pdf)
        Assert.Contains("Planilla de facturación", texto)
        ' One pdftotext line per note carries its REF- reference, four in all.
        Assert.Equal(4, texto.Split({vbLf}, StringSplitOptions.None).Count(Function(l) l.Contains("REF-")))

        ' Each call writes a new CSV into the working folder and returns its lines.
        Dim exportar = Function() File.ReadAllLines(ArchivoNuevo(Sub() frm.CmdExportarClick(Nothing, EventArgs.Empty), "*reporteFacturacion.csv"))
        Dim csv() As String = exportar()
        Assert.StartsWith("FACTURADO;NUMERO;TIPO;", csv(0))
        Assert.Equal(5, csv.Length)
        Assert.StartsWith("NO;2;INGRESO;", csv(3))
        Assert.Contains(";30;REF-Acme;", csv(3))
        ' The grid no longer holds the listed notes.
        Ctl(Of Control)(frm, "cboTipo").Text = "EGRESO"
        Assert.Contains(";30;REF-Acme;", exportar()(3))
        Mensajes(Sub() frm.CmdActualizarClick(Nothing, EventArgs.Empty))
        Assert.Contains(";30;REF-Acme;", exportar()(3))
        frm.Close()
    End Sub

End Class
