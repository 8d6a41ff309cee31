''' <summary>
''' Shows delivery notes (remitos) still waiting to be billed in a grid, and lets the user search
''' them, filter them by type, mark them as billed, save invoice numbers, and export them to PDF or
''' CSV. listaRemitos holds the last loaded or searched result. The type filter, the CSV export and
''' the cost link read that list, while the update and PDF actions read the grid rows. Rows are
''' always added through cargarDatosLista, so the other handlers can rely on its column order:
''' checkbox at cell 1, number at cell 2.
''' </summary>
Public Class frmPendienteFacturacion
    ''' <summary>
    ''' Collects the whole CSV text during an export and is reset to an empty string once it has
    ''' been written, so the next export starts from its header again.
    ''' </summary>
    Private line As String

    Public Sub New()
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Private listaPresupuesto As New List(Of PresupuestoFlete)
    ''' <summary>
    ''' Replaced by cargarLista and by every search. It can still hold billed notes that buscar kept
    ''' out of the grid.
    ''' </summary>
    Private listaRemitos As New List(Of Remito)
    ''' <summary>
    ''' Fills the grid with every pending note first, then sets the default search field to
    ''' REFERENCIA.
    ''' </summary>
    Sub FrmPendienteFacturacionLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor


        cargarLista()
        Me.cboBuscar.Text = "REFERENCIA"

    End Sub



    ''' <summary>
    ''' Clears the grid and replaces listaRemitos with the pending notes from pRemito. Unlike
    ''' buscar, it adds every note returned, without checking EstadoFacturacion.
    ''' </summary>
    Sub cargarLista()


        'PendientesFacturacion
        Me.lstLista.Rows.Clear()

        Dim p As New pRemito

        listaRemitos = p.obtenerRemitosFacturacion

        For index = 0 To listaRemitos.Count - 1
            Dim r = New Remito

            r = listaRemitos.Item(index)
            cargarDatosLista(r)
        Next

    End Sub

    ''' <summary>
    ''' Inverts each checkbox on its own rather than setting them all. With 2 of 5 rows checked, one
    ''' click leaves the other 3 checked.
    ''' </summary>
    Sub CmdSeleccionarTodosClick(sender As Object, e As EventArgs) Handles cmdSeleccionarTodos.Click

        For Each Row As DataGridViewRow In lstLista.Rows
            If Row.Cells(1).Value = True Then
                Row.Cells(1).Value = False
            Else
                Row.Cells(1).Value = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a Remito from each row's NUMERO, TIPO and FACTURA cells. Checked rows get their
    ''' billing state updated, and every row gets its invoice number saved, so edited invoices are
    ''' stored even when a row is not checked.
    ''' </summary>
    Sub CmdActualizarClick(sender As Object, e As EventArgs) Handles cmdActualizar.Click

        Cursor.Current = Cursors.WaitCursor

        If lstLista.RowCount > 0 Then

            Dim p = New pRemito
            Dim contador As Integer = 0

            Try

                ' contador runs in step with the For Each and gives the row index for the
                ' named-column lookups.
                For Each Row As DataGridViewRow In lstLista.Rows
                    Dim remitoFila = New Remito

                    remitoFila.Id = lstLista.Item("NUMERO", contador).Value
                    remitoFila.Tipo = lstLista.Item("TIPO", contador).Value
                    remitoFila.Factura = lstLista.Item("FACTURA", contador).Value

                    If Row.Cells(1).Value = True Then
                        p.actualizarEstadoFacturacion(remitoFila)
                    End If

                    ' If a call throws, the rows already handled stay written and the grid is not
                    ' cleared.
                    p.modificarFacturaRemito(remitoFila)
                    contador = contador + 1
                Next
                MessageBox.Show("Se actualizaron los datos", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Only the grid is cleared; listaRemitos keeps its notes, so the type filter can
                ' show them again.
                Me.lstLista.Rows.Clear()
            Catch ex As Exception
                MessageBox.Show("Error! algunos de los datos no se han actualizado", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("No hay items para actualizar", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub


    ''' <summary>
    ''' Builds the sheet from the grid, so it follows the current type filter and any edited invoice
    ''' numbers. The cost total and folio are not copied into these Remito objects.
    ''' </summary>
    Public Sub CmdPDFClick(sender As Object, e As EventArgs) Handles cmdPDF.Click

        Dim listaItemsPDF As New List(Of Remito)
        Dim util As New Utilidades
        For index = 0 To Me.lstLista.RowCount - 1
            Dim r = New Remito

            r.Tipo = lstLista.Item("TIPO", index).Value
            r.Fecha = lstLista.Item("FECHA", index).Value
            r.Sres = lstLista.Item("CLIENTE", index).Value
            r.Id = lstLista.Item("NUMERO", index).Value
            r.Dua = lstLista.Item("DUA", index).Value
            r.Factura = Me.lstLista.Item("FACTURA", index).Value
            r.Referencia = lstLista.Item("REFERENCIA", index).Value
            r.Descripcion = lstLista.Item("DESCRIPCION", index).Value
            r.Destino = lstLista.Item("DESTINO", index).Value
            r.Bultos = lstLista.Item("BULTOS", index).Value
            r.Matricula = lstLista.Item("MATRICULA", index).Value
            r.Nombre = lstLista.Item("NOMBRE", index).Value
            r.PersonalCarga = lstLista.Item("PERSONAL_CARGA", index).Value
            listaItemsPDF.Add(r)


        Next
        ' A sheet that could not be written is reported, and nothing is opened.
        Try
            util.crearPDFFacturacion(listaItemsPDF)
        Catch ex As Exception
            MessageBox.Show("ERROR! " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps the grid 50 px narrower and 220 px shorter than the form, and keeps the buttons and
    ''' label at fixed distances from the bottom.
    ''' </summary>
    Private Sub frmPendienteFacturacion_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Me.lstLista.Width = Me.Width - 50
        Me.lstLista.Height = Me.Height - 220
        Me.cmdPDF.Top = (Me.Height - 150)
        Me.cmdActualizar.Top = (Me.Height - 150)
        Me.cmdSeleccionarTodos.Top = (Me.Height - 150)
        Me.cmdExportar.Top = (Me.Height - 150)
        Me.lblInfo.Top = (Me.Height - 100)
        Me.lstLista.Columns("BULTOS").Width = 70
        ' CLIENTE's width follows the form height, not its width: an 800 px tall form gives 160
        ' px.
        Me.lstLista.Columns("CLIENTE").Width = Me.Height / 5
    End Sub
    

    ''' <summary>
    ''' Writes a semicolon-separated file whose header comes from the grid's column headers,
    ''' skipping COSTOS, and whose data rows come from listaRemitos. It then opens the file.
    ''' </summary>
    Public Sub CmdExportarClick(sender As Object, e As EventArgs) Handles cmdExportar.Click

        Cursor.Current = Cursors.WaitCursor

        Dim aleatorio As New Random

        ' Random.Next gives a non-negative Integer, which becomes the file-name prefix.
        Dim nro As String = aleatorio.Next

        ' CreateDirectory does nothing if the folder already exists.
        IO.Directory.CreateDirectory("C:\PlanillasFacturacionRemitoExcel")
        Dim ubicacion As String = "C:\PlanillasFacturacionRemitoExcel\" & nro & "-reporteFacturacion.csv"
        Dim factura As String


        Using write As New System.IO.StreamWriter(ubicacion, False)


            Dim p As Integer


            For p = 0 To lstLista.ColumnCount - 1

                If lstLista.Columns(p).HeaderText <> "COSTOS" Then
                    line = line + lstLista.Columns(p).HeaderText + ";"
                End If

            Next

            For index = 0 To (listaRemitos.Count - 1)

                ' Visual Basic compares a Nothing string as equal to "", so a note without an
                ' invoice also gets NO.
                If listaRemitos.Item(index).Factura <> ("") Then
                    factura = "SI"
                Else
                    factura = "NO"
                End If

                Dim r = New Remito

                r = listaRemitos.Item(index)
                ' Line breaks are replaced so that each note stays on one CSV line. "uno" CR LF
                ' "dos" becomes "uno .. dos".
                r.Descripcion = Replace(Replace(r.Descripcion, vbLf, ". "), vbCr, " .")

                ' TOTAL_GASTOS is the note's own total, the value cargarDatosLista shows in the grid.
                line &= vbCrLf & factura & ";" & r.Id.ToString() & ";" & r.Tipo & ";" & r.Fecha & ";" & r.Sres & ";" & r.Dua & ";" & r.Factura & ";" & r.TotalCostos.ToString & ";" & r.Referencia & ";" & r.Descripcion & ";" & r.Destino & ";" & r.Bultos & ";" & r.Matricula & ";" & r.Nombre & ";" & r.PersonalCarga
            Next


            write.WriteLine(line)
            line = ""
            write.Close()
        End Using

        Call New Utilidades().abrirArchivo(New ProcessStartInfo(ubicacion))
    End Sub

    ''' <summary>
    ''' An empty text with NUMERO selected does nothing. With any other field, an empty text still
    ''' searches.
    ''' </summary>
    Sub CmdBuscarClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click

        If Me.txtBuscar.Text = "" Then
            If Me.cboBuscar.Text = "NUMERO" Then
            Else
                buscar()
            End If
        Else
            buscar()
        End If

    End Sub

    ''' <summary>
    ''' Replaces listaRemitos with the notes that match the chosen field, then shows only those not
    ''' marked FACTURADO. A field outside the five cases leaves the list empty.
    ''' </summary>
    Sub buscar()

        Cursor.Current = Cursors.WaitCursor
        Dim p As New pRemito


        Dim valor, campo As String
        valor = Me.txtBuscar.Text
        campo = Me.cboBuscar.Text
        ' Clearing matters for NUMERO and for unmatched fields; the other cases replace the list.
        listaRemitos.Clear()
        ' Clears the type text so a new result is not shown under a previous type choice.
        Me.cboTipo.Text = ""

        Select Case campo

            Case "NUMERO"
                Dim r = New Remito

                r = p.obtenerRemitoPorId(valor, True)


                If r IsNot Nothing Then
                    ' A returned note with Id 0 counts as not found and is not added.
                    If r.Id <> 0 Then
                        listaRemitos.Add(r)
                    End If
                End If
            Case "CLIENTE"
                ' The first argument is the column searched: sres for CLIENTE, and folio, factura
                ' or referencia for the others.
                listaRemitos = p.obtenerRemitosPorValor("sres", valor)
            Case "FOLIO"
                listaRemitos = p.obtenerRemitosPorValor("folio", valor)
            Case "FACTURA"
                listaRemitos = p.obtenerRemitosPorValor("factura", valor)

            Case "REFERENCIA"
                listaRemitos = p.obtenerRemitosPorValor("referencia", valor)

        End Select

        Me.lstLista.Rows.Clear()

        For index = 0 To (listaRemitos.Count - 1)
            Dim r = New Remito

            r = listaRemitos.Item(index)

            Select Case r.EstadoFacturacion

                Case "FACTURADO"

                Case Else

                    cargarDatosLista(r)

            End Select

        Next

        If Me.lstLista.Rows.Count = 0 Then
            MessageBox.Show("No hay remitos sin facturar para esa búsqueda", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Public Sub cargarDatosLista(r As Remito)

        ' The icon file is read from the application folder once per row; if it is missing, this
        ' throws. The row keeps only its 35 x 35 copy, so the file is let go at once.
        Dim icono As Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "adjuntarCosto2.ico"))
        Dim bm As New Bitmap(icono, New Size(35, 35))
        icono.Dispose()


        ' The argument order must match the grid's column order. Cell 1 is the checkbox used by
        ' the update and toggle handlers, and cell 2 is the number read by the cost click.
        Me.lstLista.Rows.Add(bm, False, r.Id, r.Tipo, r.Fecha, r.Sres, r.Dua, r.Factura, r.TotalCostos, r.Referencia, r.Descripcion, r.Destino, r.Bultos, r.Matricula, r.Nombre, r.PersonalCarga, r.Folio)

    End Sub


    ''' <summary>
    ''' Reloads all pending notes and drops the current search result.
    ''' </summary>
    Sub Button3Click(sender As Object, e As EventArgs) Handles button3.Click
        cargarLista()
    End Sub

    Private Sub cboTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipo.SelectedIndexChanged

        ' Rebuilds from listaRemitos, not from the grid, so picking another type brings back rows
        ' that an earlier choice had hidden.
        Me.lstLista.Rows.Clear()

        For index = 0 To (listaRemitos.Count - 1)
            Dim r = New Remito

            r = listaRemitos.Item(index)

            Select Case r.Tipo

                ' Only exact matches are shown, so the empty entry lists remitos whose Tipo is
                ' empty. Notes that a search found billed stay hidden, as buscar left them.
                Case cboTipo.Text

                    If r.EstadoFacturacion <> "FACTURADO" Then cargarDatosLista(r)

                Case Else
            End Select

        Next


    End Sub


    ''' <summary>
    ''' A click in the COSTOS column takes the row's number from cell 2. If a note in listaRemitos
    ''' has that Id, it opens the cost form with that number preselected; each matching entry
    ''' repeats the call.
    ''' </summary>
    Private Sub lstLista_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles lstLista.CellContentClick

        If (lstLista.Columns(e.ColumnIndex).Name = "COSTOS") Then

            Dim row As DataGridViewRow = lstLista.Rows(e.RowIndex)
            Dim item As String
            item = row.Cells(2).Value.ToString()
            For index = 0 To (listaRemitos.Count - 1)

                If listaRemitos.Item(index).Id = item Then
                    frmAdjuntarCosto.Show()
                    frmAdjuntarCosto.cboRemito.Text = item

                End If
            Next

        End If

    End Sub

End Class
