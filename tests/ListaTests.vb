''' <summary>
''' Drives frmListaRemitos over the three notes built by Preparar, reaching its private controls by
''' name through Ctl and its private handlers through Manejador. Each search lists the matching
''' notes followed by a totals row. The cost columns either show each cost apart or, with
''' chkOrdinal, one sum per ordinal group. The tests trace the filters, the amounts under each
''' column, the tab-separated export, and the refusal to open the totals row or a grouped row.
''' </summary>
Public Class ListaTests

    ''' <summary>
    ''' INGRESO 1 of Acme with two freight costs and EGRESO 2 of Beta with a storage cost, both of
    ''' today, and INGRESO 3 of Acme from a month ago; the costs of two groups.
    ''' </summary>
    Private Function Preparar() As frmListaRemitos
        Reiniciar()
        Dim local As Integer = NuevoCosto("101", "FLETE LOCAL", 3)
        Dim interior As Integer = NuevoCosto("102", "FLETE INTERIOR", 3)
        Dim almacenaje As Integer = NuevoCosto("501", "ALMACENAJE GENERAL", 2)
        NuevoCostoRemito(NuevoRemito("INGRESO", "Acme"), local, "10")
        ' Number 1 is the INGRESO just saved, so it gets a second cost line: 10 plus 5.
        NuevoCostoRemito(1, interior, "5")
        NuevoCostoRemito(NuevoRemito("EGRESO", "Beta", "2"), almacenaje, "7")
        ' Dated 30 days back, so the first search with the form's default dates leaves it out.
        NuevoRemito("INGRESO", "Acme", "3", Date.Today.AddDays(-30))
        Dim frm As New frmListaRemitos
        frm.Show()
        Return frm
    End Function

    Private Function Lista(frm As Form) As ListView
        Return Ctl(Of ListView)(frm, "lstLista")
    End Function

    Private Function Celdas(frm As Form, fila As Integer) As String()
        Return Lista(frm).Items(fila).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
    End Function

    Private Function Numeros(frm As Form) As String()
        ' Count - 1 leaves out the last row, which holds the totals; cell 3 is the note number.
        Return Enumerable.Range(0, Lista(frm).Items.Count - 1).Select(Function(i) Celdas(frm, i)(3)).ToArray()
    End Function

    <Fact>
    Sub FiltraPorFechasTipoNumeroYCliente()
        Dim frm As frmListaRemitos = Preparar()
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        Assert.Equal({"1", "2"}, Numeros(frm))
        ' Moving the start 40 days back takes in note 3, and INGRESO then drops EGRESO 2.
        Ctl(Of DateTimePicker)(frm, "dtpDesde").Value = Date.Today.AddDays(-40)
        Ctl(Of ComboBox)(frm, "cboTipo").Text = "INGRESO"
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        Assert.Equal({"1", "3"}, Numeros(frm))
        Ctl(Of TextBox)(frm, "txtNumero").Text = "3"
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        Assert.Equal({"3"}, Numeros(frm))
        Ctl(Of TextBox)(frm, "txtNumero").Text = ""
        Ctl(Of ComboBox)(frm, "cboTipo").Text = "TODOS"
        Ctl(Of TextBox)(frm, "txtCliente").Text = "Be"
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        Assert.Equal({"2"}, Numeros(frm))
        ' With the other four filters empty, listing by tipo alone gives only note 2.
        Dim egresos As List(Of Remito) = New pRemito().obtenerRemitos("", "", "", "", "EGRESO")
        Assert.Equal({2}, egresos.Select(Function(r) r.Id))
        frm.Close()
    End Sub

    <Fact>
    Sub LosMontosQuedanBajoSuCostoOGrupoYSumanElTotal()
        Dim frm As frmListaRemitos = Preparar()
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        Dim columnas = Lista(frm).Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray()
        ' From column 45 come CANON, one column per cost in the order the costs were added, then
        ' TOTAL GASTOS.
        Assert.Equal({"CANON", "FLETE LOCAL", "FLETE INTERIOR", "ALMACENAJE GENERAL", "TOTAL GASTOS"}, columnas.Skip(45).ToArray())
        ' Note 1 is 10 + 5 = 15, note 2 is 7, and the totals row at column 49 gives 15 + 7 = 22.
        Assert.Equal({"0", "10", "5", "0", "15"}, Celdas(frm, 0).Skip(45).ToArray())
        Assert.Equal({"0", "0", "0", "7", "7"}, Celdas(frm, 1).Skip(45).ToArray())
        Assert.Equal("22", Celdas(frm, 2)(49))

        ' Grouping rebuilds the columns with FOLIO at 7 and one column per group from 8. The two
        ' ordinal-3 freights of note 1 merge into 15 under FLETE, and the 7 of the ordinal-2 cost
        ' goes under ALMACENAJE.
        Ctl(Of CheckBox)(frm, "chkOrdinal").Checked = True
        columnas = Lista(frm).Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray()
        Assert.Equal({"FOLIO", "CANON", "ALMACENAJE", "FLETE", "TOTAL GASTOS"}, columnas.Skip(7).ToArray())
        Assert.Equal({"0", "0", "15", "15"}, Celdas(frm, 0).Skip(8).ToArray())
        Assert.Equal({"0", "7", "0", "7"}, Celdas(frm, 1).Skip(8).ToArray())
        Assert.Equal("22", Celdas(frm, 2)(11))
        frm.Close()
    End Sub

    <Fact>
    Sub ExportaLaListaComoTextoSeparadoPorTabulaciones()
        Dim frm As frmListaRemitos = Preparar()
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        ' Files already in the export folder are set aside so that Single finds only the one this
        ' click writes.
        Dim carpeta As String = Path.Combine(Application.StartupPath, "PlanillasExcelExport")
        Dim antes = If(Directory.Exists(carpeta), Directory.GetFiles(carpeta), {})
        Assert.Empty(Mensajes(Sub() frm.CmdExcelClick(Nothing, EventArgs.Empty)))
        Dim lineas() As String = File.ReadAllLines(Directory.GetFiles(carpeta).Except(antes).Single())
        Assert.StartsWith("DESDE ", lineas(0))
        Assert.Equal(Lista(frm).Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text), lineas(1).TrimEnd(vbTab).Split(vbTab))
        Assert.Equal(Celdas(frm, 0), lineas(2).TrimEnd(vbTab).Split(vbTab))
        ' Two notes plus the totals row under two heading lines make 5 lines, and the last ends
        ' with the total 22.
        Assert.Equal(5, lineas.Length)
        Assert.EndsWith(vbTab & "22" & vbTab, lineas(4))
        frm.Close()
    End Sub

    <Fact>
    Sub NoAbreLaFilaDeTotalesNiAgrupado()
        Dim frm As frmListaRemitos = Preparar()
        frm.CmdBuscarClick(Nothing, EventArgs.Empty)
        Dim dobleClic = Manejador(frm, "lstLista_DoubleClick")
        ' Row 2 is the totals row, and opening it is refused as if nothing were selected.
        Lista(frm).Items(2).Selected = True
        Assert.Equal({"No hay items seleccionados"}, Mensajes(dobleClic))
        ' Run outside Mensajes, so Enter on the totals row must show no message box, which would
        ' otherwise block the test.
        Manejador(frm, "lstLista_KeyDown", New KeyEventArgs(Keys.Enter))()
        Ctl(Of CheckBox)(frm, "chkOrdinal").Checked = True
        Lista(frm).Items(0).Selected = True
        ' When grouped, even a note row is refused with a hint to ungroup. esModificacion stays as
        ' Reiniciar left it.
        Assert.Equal({"Para ingresar al remito desclickée 'Agrupar por ordinal' "}, Mensajes(dobleClic))
        Assert.False(esModificacion)
        frm.Close()
    End Sub

End Class
