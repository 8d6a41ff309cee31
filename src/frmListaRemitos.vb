' Lists delivery notes filtered by number, client, date range and type, with one column per cost
' and a per-row cost total, plus a final row holding the grand total. traerDatos drives each
' search: it rebuilds the columns through disenoLista, fetches the notes through pRemito and each
' note's cost amounts through pCosto. The chkOrdinal box picks either a grouped layout of 8 fixed
' columns or a full layout of 45 fixed columns, and the same flag picks which cells are filled, so
' the headings and cells stay aligned. Double-click or Enter on a row calls seleccionar, which
' copies cells into frmRemito by fixed position and so is only allowed in the full layout.
' exportarAExcel writes whatever the list currently shows to a tab-separated file and opens it.
Imports System.IO
Imports System.Threading

Public Class frmListaRemitos
	''' <summary>
	''' Holds the notes from the most recent search. traerDatos replaces it on every run and is the
	''' only shown code that reads it.
	''' </summary>
	Dim listaRemito As New List(Of Remito)

    ''' <summary>
    ''' EN EL LOAD INICIA LA CONEXION CON LA BASE
    ''' </summary>
    ''' 
    Public Sub FrmListaRemitosLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Dim cn As New pConexion()

        ' The connection is opened when the form loads, before any search can call pRemito or
        ' pCosto.
        cn.ConectarBase()

        cboTipo.Text = "TODOS"
        ' The default filter covers the last seven days up to today. For example, opened on the
        ' 10th, the range runs from the 3rd to the 10th.
        dtpDesde.Value = Date.Today.AddDays(-7)
        dtpHasta.Value = Date.Today

        ' Forces a comma as the decimal separator for this thread. That culture governs how the
        ' Double cost amounts become cell text in traerDatos and how Convert.ToDateTime parses the
        ' date cell in seleccionar.
        Dim myCI As New System.Globalization.CultureInfo("es-ES")
        myCI.NumberFormat.CurrencyDecimalSeparator = ","
        myCI.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture = myCI
    End Sub

    ''' <summary>
    ''' CREA Y AGREGA COLUMNAS EN EL LISTVIEW
    '''</summary>
    ''' <param name="agrupar">Parametro para agrupar el listado de columnas</param>
    ''' 
    Public Sub disenoLista(ByVal agrupar As Boolean)
        Dim c As New pCosto
        ' traerDatos calls this on every search, so the old headings are dropped and the layout is
        ' rebuilt from scratch.
        lstLista.Columns.Clear()

        ' The cost list decides how many cost columns follow the fixed ones. Its initial empty
        ' list is always replaced by one of the two queries below.
        Dim lista As New List(Of Costo) 'listado de Gastos que necesito obtener para las columnas de gastos
        If agrupar Then
            lista = c.obtenerCostosAgrupados()

            ' Grouped layout: only these 8 fixed columns, matching the 8 cells traerDatos adds
            ' when chkOrdinal is checked.
            lstLista.Columns.Add("TIPO", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("FECHA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("CLIENTE", 80, HorizontalAlignment.Center)
            lstLista.Columns.Add("NUMERO", 100, HorizontalAlignment.Center)
            lstLista.Columns.Add("DUA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("FACTURA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("REFERENCIA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("FOLIO", 150, HorizontalAlignment.Center)

        Else
            lista = c.obtenerCostos()

            ' Full layout: 45 fixed columns, indices 0 to 44. seleccionar reads cells at exactly
            ' these positions, so adding, removing or reordering a column here shifts every field
            ' it fills.
            lstLista.Columns.Add("TIPO", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("FECHA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("CLIENTE", 80, HorizontalAlignment.Center)
            lstLista.Columns.Add("NUMERO", 100, HorizontalAlignment.Center)
            lstLista.Columns.Add("DUA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("FACTURA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("REFERENCIA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("DESCRIPCION", 80, HorizontalAlignment.Center)
            lstLista.Columns.Add("DESTINO", 80, HorizontalAlignment.Center)
            lstLista.Columns.Add("DOMICILIO", 200, HorizontalAlignment.Center)
            lstLista.Columns.Add("BULTOS", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("HABILITACION", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("HORA ENT.", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("HORA HAB.", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("HORA SALIDA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("HORAS TRABAJADAS", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("MATERIALES", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("MATRICULA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("NOMBRE", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("PERSONAL", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("PERSONAL CARGA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("PERSONAL PISO", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("PSTO", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("REMOLQUE", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("DETALLE", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("TAREAS REALIZADAS", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("TIEMPO CARGA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("TRANSPORTE", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("TRASBORDO", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("UNIDADES", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("USO ELEVADOR", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("VALOR", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("CONT", 150, HorizontalAlignment.Center)
            ' EMPRESA has width 0, so it is hidden. It must still exist, because seleccionar reads
            ' its cell at index 33.
            lstLista.Columns.Add("EMPRESA", 0, HorizontalAlignment.Center)
            lstLista.Columns.Add("SECTOR", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("PAP.ING", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("PAP.FRAC.ING. ", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("PAP.X.ERRO.", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("PROVEEDOR", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("SOTCK", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("CBM", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("TONELADA", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("FOLIO", 150, HorizontalAlignment.Center)
            lstLista.Columns.Add("MES", 100, HorizontalAlignment.Center)
            lstLista.Columns.Add("KILOS", 50, HorizontalAlignment.Center)

        End If


        If agrupar Then
            For i As Integer = 0 To lista.Count - 1
                Dim descripcion = lista(i).Descripcion
                ' In grouped mode only the first word of a cost description becomes the heading.
                ' For example, "FLETE INTERNO" becomes "FLETE". A description with no space
                ' (IndexOf is -1) or starting with a space (index 0) is kept whole.
                Dim index = descripcion.IndexOf(" ")
                If index > 0 Then
                    descripcion = descripcion.Substring(0, index)
                End If
                lstLista.Columns.Add(descripcion, 80, HorizontalAlignment.Center)
            Next
        Else
            ' In full mode each cost description is used as-is for its heading, one column per
            ' cost, in the order the query returns them.
            For i As Integer = 0 To lista.Count - 1
                Dim descripcion = lista(i).Descripcion
                lstLista.Columns.Add(descripcion, 80, HorizontalAlignment.Center)
            Next
        End If


        ' TOTAL GASTOS is always the last column. The grand-total row in traerDatos places its
        ' value by counting columns up to this one.
        lstLista.Columns.Add("TOTAL GASTOS", 120, HorizontalAlignment.Center)


        lstLista.GridLines = True
        lstLista.MultiSelect = False
        lstLista.FullRowSelect = True
        ' Details view is what makes the columns and sub-items visible at all.
        lstLista.View = View.Details

    End Sub

    ''' <summary>
    ''' CREA EL LISTADO TAMBIEN HACE LOS CALCULOS DE LA FILA TOTAL
    ''' Y COLOREA CADA FILA PARA DIFERENCIARLAS
    ''' </summary>
    Public Sub traerDatos()
        ' Rows are cleared before the columns are rebuilt, so no old row survives with a
        ' mismatched layout.
        lstLista.Items.Clear()
        Dim c As New pCosto
        Dim r As New pRemito

        ' montoCostosTemp accumulates one row's costs and is reset after each row. totalGastos
        ' sums every row's total for the final row.
        Dim montoCostosTemp As Double = 0
        Dim totalGastos As Double = 0
        Dim i As Integer = 0

        ' The dates are built as year-month-day with no zero padding. For example, month 3 and day
        ' 5 give "...-3-5". They are passed as text to obtenerRemitos.
        Dim desdeYearMonthDayStr = dtpDesde.Value.Year & "-" & dtpDesde.Value.Month & "-" & dtpDesde.Value.Day
        Dim hastaYearMonthDayStr = dtpHasta.Value.Year & "-" & dtpHasta.Value.Month & "-" & dtpHasta.Value.Day

        ' The layout is chosen from the same checkbox that picks the cell branch below, so
        ' headings and cells always use the same mode within one run.
        If chkOrdinal.Checked Then
            disenoLista(True)
        Else
            disenoLista(False)
        End If
        Try
            ' The filters come straight from the number and client text boxes, the two date
            ' pickers and the type combo.
            listaRemito = r.obtenerRemitos(txtNumero.Text, txtCliente.Text, desdeYearMonthDayStr, hastaYearMonthDayStr, cboTipo.Text)

            Dim litem As ListViewItem
            'Agrega los datos al listview
            For i = 0 To listaRemito.Count - 1

                ' Holds this note's cost amounts. They are appended in the order returned, so they
                ' fall under the cost headings only if the amounts list matches the headings list
                ' in order and length.
                Dim costosList As New List(Of Double)
                If (chkOrdinal.Checked) Then

                    ' Grouped row: 8 cells in the same order as the grouped headings.
                    litem = lstLista.Items.Add(listaRemito(i).Tipo)
                    litem.SubItems.Add(listaRemito(i).Fecha)
                    litem.SubItems.Add(listaRemito(i).Sres)
                    litem.SubItems.Add(listaRemito(i).Id)
                    litem.SubItems.Add(listaRemito(i).Dua)
                    litem.SubItems.Add(listaRemito(i).Factura)
                    litem.SubItems.Add(listaRemito(i).Referencia)
                    litem.SubItems.Add(listaRemito(i).Folio)

                    costosList = c.obtenerMontoCostosPorRemitoAgrupados(listaRemito(i).Id)

                Else

                    ' Full row: 45 cells in the same order as the full headings. seleccionar
                    ' depends on this exact order.
                    litem = lstLista.Items.Add(listaRemito(i).Tipo)
                    litem.SubItems.Add(listaRemito(i).Fecha)
                    litem.SubItems.Add(listaRemito(i).Sres)
                    litem.SubItems.Add(listaRemito(i).Id)
                    litem.SubItems.Add(listaRemito(i).Dua)
                    litem.SubItems.Add(listaRemito(i).Factura)
                    litem.SubItems.Add(listaRemito(i).Referencia)
                    litem.SubItems.Add(listaRemito(i).Descripcion)
                    litem.SubItems.Add(listaRemito(i).Destino)
                    litem.SubItems.Add(listaRemito(i).Domicilio)
                    litem.SubItems.Add(listaRemito(i).Bultos)
                    litem.SubItems.Add(listaRemito(i).Habilitacion)
                    litem.SubItems.Add(listaRemito(i).HoraEntrada)
                    litem.SubItems.Add(listaRemito(i).HoraHabilitacion)
                    litem.SubItems.Add(listaRemito(i).HoraSalida)
                    litem.SubItems.Add(listaRemito(i).HorasTrabajadas)
                    litem.SubItems.Add(listaRemito(i).Materiales)
                    litem.SubItems.Add(listaRemito(i).Matricula)
                    litem.SubItems.Add(listaRemito(i).Nombre)
                    litem.SubItems.Add(listaRemito(i).Personal)
                    litem.SubItems.Add(listaRemito(i).PersonalCarga)
                    litem.SubItems.Add(listaRemito(i).PersonalPiso)
                    litem.SubItems.Add(listaRemito(i).Psto)
                    litem.SubItems.Add(listaRemito(i).Remolque)
                    litem.SubItems.Add(listaRemito(i).Detalle)
                    litem.SubItems.Add(listaRemito(i).TareasRealizadas)
                    litem.SubItems.Add(listaRemito(i).TiempoCarga)
                    litem.SubItems.Add(listaRemito(i).Transporte)
                    litem.SubItems.Add(listaRemito(i).Trasbordo)
                    litem.SubItems.Add(listaRemito(i).Unidades)
                    litem.SubItems.Add(listaRemito(i).UsoElevador)
                    litem.SubItems.Add(listaRemito(i).Valor)
                    litem.SubItems.Add(listaRemito(i).Cont)
                    litem.SubItems.Add(listaRemito(i).Empresa)
                    litem.SubItems.Add(listaRemito(i).Sector)
                    litem.SubItems.Add(listaRemito(i).PapIng)
                    litem.SubItems.Add(listaRemito(i).PapFracIng)
                    litem.SubItems.Add(listaRemito(i).PapXErro)
                    litem.SubItems.Add(listaRemito(i).Proveedor)
                    litem.SubItems.Add(listaRemito(i).Stock)
                    litem.SubItems.Add(listaRemito(i).Cbm)
                    litem.SubItems.Add(listaRemito(i).Tonelada)
                    litem.SubItems.Add(listaRemito(i).Folio)
                    litem.SubItems.Add(listaRemito(i).Mes)
                    litem.SubItems.Add(listaRemito(i).Kilos)

                    costosList = c.obtenerMontoCostosPorRemito(listaRemito(i).Id)

                End If

                ' Each amount becomes one cell and is added to the row total. For example, amounts
                ' 100, 50.5 and 0 give cells 100, 50,5 and 0 and a total of 150,5 under the comma
                ' culture.
                For j As Integer = 0 To costosList.Count - 1
                    montoCostosTemp += costosList(j)
                    litem.SubItems.Add(costosList(j))
                Next
                ' The row total goes in the last cell and into the grand total. The accumulator is
                ' then reset so the next row starts from zero.
                litem.SubItems.Add(montoCostosTemp)
                totalGastos += montoCostosTemp
                montoCostosTemp = 0

            Next
            ' The final row's first cell is empty text, which is how the double-click and Enter
            ' handlers recognise it and refuse to open it.
            Dim cantC As Integer = lstLista.Columns.Count
            litem = lstLista.Items.Add("")
            ' Adds cantC minus 2 empty cells, so together with the item's own cell the total lands
            ' in the last column. For example, 45 fixed plus 10 cost columns plus TOTAL gives 56
            ' columns: 1 + 54 empty cells, then the total in the 56th.
            For h As Integer = 1 To (cantC - 2)
                litem.SubItems.Add("")
            Next
            litem.SubItems.Add(totalGastos)

            ' Shades rows 0, 2, 4 and so on. The total row is shaded too when its index is even.
            For h As Integer = 0 To lstLista.Items.Count - 1 Step 2
                lstLista.Items(h).BackColor = Color.LightBlue
            Next

        Catch ex As Exception
            ' Any failure shows its message. Rows already added before the failure stay in the
            ' list.
            MessageBox.Show("ERROR! " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' AL HACER DOUBLE CLICK SOBRE EL RENGLON LLAMA A LA FUNCION SELECCIONAR
    ''' </summary>
    Private Sub lstLista_DoubleClick(sender As Object, e As EventArgs) Handles lstLista.DoubleClick
        ' OrElse short-circuits, so SelectedIndices(0) is only read when something is selected. An
        ' empty first cell marks the grand-total row.
        If lstLista.SelectedItems.Count = 0 OrElse lstLista.Items(lstLista.SelectedIndices(0)).SubItems(0).Text = "" Then
            MessageBox.Show("No hay items seleccionados", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Grouped rows lack the 45 cells that seleccionar reads by index, so opening a note is
            ' only allowed in the full layout.
            If chkOrdinal.Checked = False Then
                seleccionar()
            Else
                MessageBox.Show("Para ingresar al remito desclickée 'Agrupar por ordinal' ", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' AL APRETAR ENTER TAMBIEN SE HACE LLAMA A LA FUNCION SELECCIONAR
    ''' </summary>
    '''<param name="e">defino la variables de la funcion como KeuDownEventArgs para saber que apreto en la tecla</param>
    Private Sub lstLista_KeyDown(sender As Object, e As KeyEventArgs) Handles lstLista.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter does nothing when grouping is on, nothing is selected or the total row is
            ' selected. No message is shown, unlike a double-click.
            If chkOrdinal.Checked = False AndAlso lstLista.SelectedItems.Count > 0 AndAlso lstLista.Items(lstLista.SelectedIndices(0)).SubItems(0).Text <> "" Then
                seleccionar()
            End If
        End If
    End Sub

    ''' <summary>
    ''' PRIMERO DEFINE QUE SE TRATA DE UNA MODIFICACION EN EL FORMULARIO REMITO 
    ''' Y LE ASIGNA EL VALOR ESTE TODAS LAS PRIMERAS 45 COLUMNAS DEL LISTVIEW 
    ''' EN LUGARES ESPECIFICOS EN EL FORMULARIO REMITO
    ''' </summary>
    Public Sub seleccionar()
        Cursor.Current = Cursors.WaitCursor
        ' Sets the shared esModificacion flag to True before the note form is filled and shown.
        esModificacion = True
        ' The date cell is parsed with the current thread culture, which the Load handler set.
        frmRemito.txtFecha.Value = Convert.ToDateTime(lstLista.Items(lstLista.SelectedIndices(0)).SubItems(1).Text)
        ' Switches to DropDown style so Text can be set to a client name even if it is not one of
        ' the combo's items.
        frmRemito.cboSres.DropDownStyle = ComboBoxStyle.DropDown
        frmRemito.cboSres.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(2).Text
        ' Emptied first, so that the same note opened again reads its costs again.
        frmRemito.txtId.Text = ""
        frmRemito.txtId.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(3).Text
        ' Cells 4 to 44 map one-to-one onto the full layout's headings from disenoLista, so these
        ' indices must change together with that column order.
        frmRemito.txtDua.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(4).Text
        frmRemito.txtFactura.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(5).Text
        frmRemito.txtReferencia.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(6).Text
        frmRemito.txtDescripcion.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(7).Text
        frmRemito.txtDestino.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(8).Text
        frmRemito.txtDomicilio.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(9).Text
        frmRemito.txtBultos.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(10).Text
        frmRemito.txtHabilitacion.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(11).Text
        frmRemito.txtHoraEntrada.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(12).Text
        frmRemito.txtHoraHabilitacion.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(13).Text
        frmRemito.txtHoraSalida.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(14).Text
        frmRemito.txtHorasTrabajadas.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(15).Text
        frmRemito.txtMateriales.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(16).Text
        frmRemito.txtMatricula.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(17).Text
        frmRemito.txtNombre.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(18).Text
        frmRemito.txtPersonal.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(19).Text
        frmRemito.txtPersonalCarga.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(20).Text
        frmRemito.txtPersonalPiso.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(21).Text
        frmRemito.txtPsto.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(22).Text
        frmRemito.txtRemolque.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(23).Text
        frmRemito.txtDetalle.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(24).Text
        frmRemito.txtTareas.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(25).Text
        frmRemito.txtTiempoCarga.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(26).Text
        frmRemito.txtTransporte.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(27).Text
        frmRemito.txtTrasbordo.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(28).Text
        frmRemito.txtUnidades.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(29).Text
        frmRemito.txtElevador.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(30).Text
        frmRemito.txtValor.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(31).Text
        frmRemito.txtCont.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(32).Text
        ' Index 33 is the hidden EMPRESA column.
        frmRemito.cboEmpresa.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(33).Text
        frmRemito.txtSector.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(34).Text
        frmRemito.txtPapIng.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(35).Text
        frmRemito.txtPapFracIng.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(36).Text
        frmRemito.txtPapXErro.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(37).Text
        frmRemito.txtProveedor.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(38).Text
        frmRemito.txtStock.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(39).Text
        frmRemito.txtCbm.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(40).Text
        frmRemito.txtTonelada.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(41).Text
        ' The type comes from the item's own cell, index 0, the TIPO column.
        frmRemito.cboTipo.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(0).Text
        frmRemito.txtFolio.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(42).Text
        frmRemito.cboMes.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(43).Text
        frmRemito.txtKilos.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(44).Text

        ' frmRemito is used through its default form instance and is shown only after every field
        ' has been filled.
        frmRemito.Show()
    End Sub

    ''' <summary>
    ''' LLAMA AL METODO QUE CREA EL LISTADO DEL LISTVIEW
    ''' </summary>
    Public Sub CmdBuscarClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Cursor.Current = Cursors.WaitCursor
        traerDatos()
        ' The data group is enabled only after a search, whether from this button or from toggling
        ' the checkbox.
        grpData.Enabled = True
    End Sub

    ''' <summary>
    ''' EXPORTAR A EXCEL
    ''' </summary>
    Public Sub exportarAExcel()
        Try
            ''Iniciamos exportacion a Excel


            Dim fechaD As String = dtpDesde.Value.Day & "-" & dtpDesde.Value.Month & "-" & dtpDesde.Value.Year
            ' Day-month-year text is used both in the file name and in the first line of the file.
            Dim fechaH As String = dtpHasta.Value.Day & "-" & dtpHasta.Value.Month & "-" & dtpHasta.Value.Year

            Dim rnd As New Random
            ' A random non-negative number prefixes the file name, so repeated exports of the same
            ' range usually get different names.
            Dim NumRandom As String = rnd.Next
            Dim rutaArchivo As String

            'Creamos un directorio en la carpeta de la aplicacion si no existe
            Directory.CreateDirectory(Application.StartupPath & "/PlanillasExcelExport")

            'Creamos el archivo Excel donde escribiremos las lineas
            rutaArchivo = Application.StartupPath & "/PlanillasExcelExport/" & NumRandom & "Remitos-" & fechaD & "-" & fechaH & ".xls"

            ' Writes tab-separated text under an .xls name. False overwrites any file already at
            ' that path.
            Using sw As New StreamWriter(rutaArchivo, False)
                Dim filaEncabezados As String = ""
                ' Builds the heading row from whichever layout is currently shown, grouped or
                ' full.
                For i As Integer = 0 To lstLista.Columns.Count - 1
                    filaEncabezados &= lstLista.Columns(i).Text & vbTab
                Next
                'Creamos el encabezado 
                sw.WriteLine("DESDE " & fechaD & " HASTA " & fechaH)
                ' The first line holds the date range and the second holds the headings. Data rows
                ' follow, including the grand-total row.
                sw.WriteLine(filaEncabezados)
                filaEncabezados = ""

                For Each item As ListViewItem In lstLista.Items
                    For Each subItem As ListViewItem.ListViewSubItem In item.SubItems
                        ' Line breaks inside a cell would split a row across lines, so they are
                        ' replaced with a space before the cell is written.
                        filaEncabezados &= quitarSaltosLinea(subItem.Text, " ") & vbTab
                    Next

                    ' GRABAMOS LA LINEA
                    sw.WriteLine(filaEncabezados)
                    filaEncabezados = ""
                Next
                sw.Close()

            End Using

            ' The file is handed to Utilidades.abrirArchivo only after the writer has been closed.
            Call New Utilidades().abrirArchivo(New ProcessStartInfo(rutaArchivo))
            ''Finalizamos exportacion
        Catch ex As Exception
            ' InStr returns a position, so any nonzero match of "access" (case-insensitive) in the
            ' error message is treated as the file being open elsewhere.
            If InStr(1, ex.Message, "access", CompareMethod.Text) Then
                MessageBox.Show("El documento Excel está abierto, cierrelo e intente nuevamente", "", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else
                MessageBox.Show("Algo salió mal" & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Function quitarSaltosLinea(ByVal texto As String, ByVal caracterReemplazar As String) As String
        ' LF is replaced first, then CR, so a CRLF pair becomes two replacement characters. For
        ' example, "a" CR LF "b" becomes "a  b".
        Return Replace(Replace(texto, vbLf, caracterReemplazar), vbCr, caracterReemplazar)
    End Function

    ''' <summary>
    ''' EXPORTA AL EXCEL
    ''' </summary>
    Public Sub CmdExcelClick(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Cursor.Current = Cursors.WaitCursor
        exportarAExcel()
    End Sub


    Public Sub CmdBuscarNumeroClick(sender As Object, e As EventArgs) Handles cmdBuscarNumero.Click
        Cursor.Current = Cursors.WaitCursor
        ' Reruns the same full search using every filter. Unlike cmdBuscar, it does not enable
        ' grpData.
        traerDatos()
    End Sub
    Public Sub CmdBuscarClienteClick(sender As Object, e As EventArgs) Handles cmdBuscarCliente.Click

        Cursor.Current = Cursors.WaitCursor
        traerDatos()
    End Sub

    ''' <summary>
    ''' SI CAMBIA EL CHEKBOX AGRUPA LAS COLUMNAS DE GASTOS
    ''' </summary>
    Public Sub ChkOrdinalCheckedChanged(sender As Object, e As EventArgs) Handles chkOrdinal.CheckedChanged
        Cursor.Current = Cursors.WaitCursor
        ' Toggling the grouping reruns the whole search, so the columns and rows are rebuilt
        ' together in the new layout.
        traerDatos()
        grpData.Enabled = True
    End Sub

    Private Sub frmListaRemitos_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Keeps fixed margins as the form resizes: the list is 50 narrower and 320 shorter than
        ' the form, and the Excel button sits 190 above the form's bottom edge.
        Me.lstLista.Width = Me.Width - 50
        Me.lstLista.Height = Me.Height - 320
        Me.grpData.Width = Me.Width - 50
        Me.grpData.Height = Me.Height - 150
        Me.cmdExcel.Top = Me.Height - 190
    End Sub

    Private Sub lstLista_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLista.SelectedIndexChanged

    End Sub
End Class
