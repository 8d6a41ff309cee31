' Builds PDF files with iTextSharp and provides small helpers for date text, key filtering and
' month names. There is a one-page chart, two paged A2 tables (one of PresupuestoFlete items, one
' of Remito items) and a single A4 Remito drawn over template images. Each PDF method follows the
' same order: load images from the application folder, open a FileStream, bind a PdfWriter to the
' Document before opening it, add images with Document.Add and draw text through the writer's
' direct content, then close. On failure each one tries to delete the partial file and rethrows.
' The three table and note methods pass a finished file to abrirArchivo.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MySql.Data.MySqlClient
Imports iTextSharp.text.pdf.parser

''' <summary>
''' Holds no fields. Every method builds its own Document, writer and stream as locals, so calls
''' share no state and need no particular order.
''' </summary>
Public Class Utilidades
    ''' <summary>
    ''' Returns the date as year, month and day joined by dashes, with day and month padded to two
    ''' digits. For example, day 7 and month 9 become "07" and "09", so the text ends in "-09-07".
    ''' The year is not padded. With no As clause, the String comes back typed as Object.
    ''' </summary>
    Public Function formatearFechas(fecha As DateTime)
        Dim d As String, m As String, a As String, fechaFor As String
        ' Assigning Integer parts to String variables compiles only because implicit conversion is
        ' allowed in this project, and it gives the plain decimal digits.
        d = fecha.Day
        m = fecha.Month
        a = fecha.Year
        ' A length of 1 means a value from 1 to 9, the only case that needs a leading zero.
        If m.Length = 1 Then
            m = "0" + m
        End If

        If d.Length = 1 Then
            d = "0" + d
        End If

        ' Every operand is a String, so + concatenates here rather than adding numbers.
        fechaFor = a + "-" + m + "-" + d

        Return fechaFor
    End Function

    ''' <summary>
    ''' Filters a character code for numeric entry. It returns the code when its character is a
    ''' digit, a comma or a period, or when the code is 8 or 13, and returns 0 otherwise. For
    ''' example, 65 gives 0 and 44 gives 44.
    ''' </summary>
    Public Function SoloNumeros(ByVal Keyascii As Short) As Short
        ' InStr gives the 1-based position of the character in the allowed set, so 0 means the
        ' character is not in it.
        If InStr("1234567890,.", Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        ' This runs after the InStr test, so codes 8 and 13 are kept whatever that test decided.
        ' Neither character is in the allowed set, so without this they would become 0.
        Select Case Keyascii
            Case 8 'tecla de retroceso para poder borrar
                SoloNumeros = Keyascii
            Case 13
                SoloNumeros = Keyascii
        End Select
    End Function

    ''' <summary>
    ''' Has the same shape as SoloNumeros, but the allowed set has no characters. The result is the
    ''' code itself only for 8 and 13, through the Select Case, and 0 for every other code.
    ''' </summary>
    Public Function BloquearEscritura(ByVal Keyascii As Short) As Short
        If InStr("", Chr(Keyascii)) = 0 Then
            BloquearEscritura = 0
        Else
            BloquearEscritura = Keyascii
        End If
        Select Case Keyascii
            Case 8 'tecla de retroceso para poder borrar
                BloquearEscritura = Keyascii
            Case 13
                BloquearEscritura = Keyascii
        End Select
    End Function

    ''' <summary>
    ''' Writes grafico.pdf in the application folder: one A4 page holding grafico.jpg at 60 percent.
    ''' An existing file of that name is replaced. Nothing is opened for the user, and a failure is
    ''' rethrown after cleanup.
    ''' </summary>
    Public Sub graficoAPDF()

        'AGREGAMOS UN DOCUMENTO
        Dim document As New Document(PageSize.A4, 0, 0, 0, 0)

        ' Declared outside the Try so the Finally block can clear them on both paths.
        Dim writer As PdfWriter
        Dim cb As PdfContentByte

        'AGREGAMOS UNA IMAGEN DE OTROS ORIGENES
        Dim grafico As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "grafico.jpg"))

        'reducimos el tamaño de la imagen
        grafico.ScalePercent(60)
        ' PDF coordinates run from the lower-left corner in points. On the 595 by 842 A4 page,
        ' this puts the image's lower-left corner 18 in from the left edge and 400 up from the
        ' bottom. Document.Add then places it there rather than in the text flow.
        grafico.SetAbsolutePosition(18, 400)

        ' The image is loaded before this Try, so a missing grafico.jpg throws before any output
        ' file exists and the cleanup below is not involved.
        Try
            'CREAMOS EL LUGAR DE ORIGEN Y EL NOMBRE QUE TENDRA NUESTRO DOCUMENTO PDF
            Dim salida As New FileStream(My.Application.Info.DirectoryPath & "\grafico.pdf", FileMode.Create, FileAccess.Write, FileShare.None)
            ' The writer must be bound to the document before Open, or the document has nothing to
            ' write its pages to.
            writer = PdfWriter.GetInstance(document, salida)
            document.Open()

            ' Direct content draws at absolute coordinates, independent of the document's margins
            ' and flow.
            cb = writer.DirectContent

            'AGREGAMOS UNA PAGINA AL DOCUMENTO
            document.NewPage()
            cb.BeginText()

            'AGREGAMOS LA IMAGEN AL DOCUMENTO
            document.Add(grafico)
            cb.EndText()
            writer.Flush()
            document.Close()
            ' iTextSharp.LGPLv2.Core leaves the stream open after Close, which would keep the next
            ' call from opening grafico.pdf again.
            salida.Close()

        Catch ex As Exception
            ' Only a file that was actually created is cleaned up. The document is closed first so
            ' the writer's content is finished before the delete.
            If File.Exists(My.Application.Info.DirectoryPath & "\grafico.pdf") Then
                ' Determinar si hay un identificador abierto
                If document.IsOpen() Then
                    ' Cerrar el documento
                    document.Close()
                End If
                ' The nested Try keeps a failed delete from replacing the original exception. The
                ' user gets the message, and the original error is still rethrown below.
                Try
                    File.Delete(My.Application.Info.DirectoryPath & "\grafico.pdf")

                Catch ee As Exception
                    MessageBox.Show("El documento pdf está abierto, cierrelo e intentelo nuevamente", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If
            ' The caller learns that no chart PDF was written.
            Throw
        Finally
            ' Runs on success and on failure alike; it only drops the local references.
            cb = Nothing
            writer = Nothing
            document = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Writes a table of the given PresupuestoFlete items to a new file under
    ''' C:\PlanificacionFletes on A2 pages, titled with the two date texts, then opens the file. The
    ''' header row is repeated on every page; the logo and backgrounds appear on the first page
    ''' only.
    ''' </summary>
    Public Sub crearPDFPlanilla(listaPresupuestoFlete As List(Of PresupuestoFlete), fechaDesde As String, fechaHasta As String)

        ' Zero margins, because every element is placed at absolute coordinates.
        Dim documento As New Document(PageSize.A2, 0, 0, 0, 0)
        ' CreateDirectory does nothing when the folder already exists.
        System.IO.Directory.CreateDirectory("C:\PlanificacionFletes")

        Dim escribir As PdfWriter
        Dim cb As PdfContentByte
        Dim bf As BaseFont
        Dim bfbold As BaseFont

        Dim r As New Random
        ' Next returns a non-negative Integer, stored as its decimal text. Two runs that draw the
        ' same number with the same fechaDesde get the same path, and FileMode.Create then
        ' overwrites the earlier file.
        Dim numeroAleatorio As String = r.Next()
        ' fechaDesde becomes part of the file name, so it must not contain path separators or
        ' characters that are invalid in file names; otherwise the FileStream fails. For example,
        ' draw 12345 and text 01-02 give C:\PlanificacionFletes\12345-semana-del-01-02.pdf.
        Dim ruta As String = "C:\PlanificacionFletes\" & numeroAleatorio & "-semana-del-" & fechaDesde & ".pdf"
        Dim salida As FileStream = Nothing
        ' Bottom reserve in points that the page-break test keeps free below the rows.
        Dim ALTO_PDF = 20


        ' The images are loaded before the Try, so a missing image throws before the output file
        ' is created and nothing needs deleting.
        Dim logo As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "selmevia.png"))
        logo.ScalePercent(50)
        ' These y values are measured down from the A2 top edge, stacking the logo, the date band
        ' and the header band near the top.
        logo.SetAbsolutePosition(20, iTextSharp.text.PageSize.A2.Height - 40)

        Dim fondo As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "fondo_fecha.png"))
        fondo.ScalePercent(50)
        fondo.SetAbsolutePosition(20, iTextSharp.text.PageSize.A2.Height - 100)

        Dim fondoCabeceras As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "fondo_cabeceras.png"))
        fondoCabeceras.ScalePercent(80)
        fondoCabeceras.SetAbsolutePosition(20, iTextSharp.text.PageSize.A2.Height - 118)

        Try

            ' Opening with FileShare.None fails if a viewer still holds a file at this path,
            ' sending control to the Catch.
            salida = New FileStream(ruta, FileMode.Create, FileAccess.Write, FileShare.None)
            escribir = PdfWriter.GetInstance(documento, salida)
            documento.Open()
            cb = escribir.DirectContent
            documento.NewPage()

            cb.BeginText()
            ' Only the BaseFont is kept; the drawing sizes come from the SetFontAndSize calls
            ' below.
            bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.NORMAL).BaseFont
            bfbold = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.BOLD).BaseFont
            'AGREGAMOS LA IMAGEN AL DOCUMENTO
            documento.Add(logo)
            documento.Add(fondo)
            documento.Add(fondoCabeceras)

            ' posicionFila is the distance from the top edge, and every line's y is A2.Height
            ' minus it. A larger value means further down the page.
            Dim posicionFila = 100

            'ESCRIBIMOS NUESTRA COLUMNA EN NEGRITA
            cb.SetFontAndSize(bfbold, 12)
            ' The title sits at a fixed 80 from the top, above the headers at 115, and does not
            ' depend on posicionFila.
            cb.ShowTextAligned(0, "SEMANA DEL " & fechaDesde & " AL " & fechaHasta, 30, iTextSharp.text.PageSize.A2.Height - 80, 0)

            posicionFila = posicionFila + 15

            'ESCRIBIMOS NUESTRA COLUMNA EN NEGRITA
            cb.SetFontAndSize(bfbold, 12)
            ' The first argument 0 means left-aligned at the given x, and the last 0 means no
            ' rotation. The data rows below use the same x for each column, so these pairs must
            ' change together.
            cb.ShowTextAligned(0, "Prop.", 20, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "F. Planif.", 70, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Cliente", 140, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Env.", 240, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Tipo Camión", 270, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Kilos", 410, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Bultos", 440, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Desde", 490, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Hasta", 620, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Folio", 750, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Observaciones", 800, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Chofer", 1000, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "Matricula", 1130, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)


            ' Rows use the regular face at size 9, smaller than the headers.
            cb.SetFontAndSize(bf, 9)
            ' An empty list skips the loop, leaving a page with the title and headers only.
            For i = 0 To listaPresupuestoFlete.Count - 1
                ' Each long field is cut and "..." added so it fits its column, since
                ' ShowTextAligned does not wrap. A 50-character description becomes its first 42
                ' characters plus "...", 45 in all. The shortened text is assigned back to the
                ' item's property.
                If listaPresupuestoFlete.Item(i).propDescripcion.Length > 42 Then
                    listaPresupuestoFlete.Item(i).propDescripcion = listaPresupuestoFlete.Item(i).propDescripcion.Substring(0, 42) + "..."
                End If
                If listaPresupuestoFlete.Item(i).propChofer.Length > 27 Then
                    listaPresupuestoFlete.Item(i).propChofer = listaPresupuestoFlete.Item(i).propChofer.Substring(0, 27) + "..."
                End If
                If listaPresupuestoFlete.Item(i).propCliente.Length > 15 Then
                    listaPresupuestoFlete.Item(i).propCliente = listaPresupuestoFlete.Item(i).propCliente.Substring(0, 15) + "..."
                End If
                If listaPresupuestoFlete.Item(i).propClienteDestino.Length > 20 Then
                    listaPresupuestoFlete.Item(i).propClienteDestino = listaPresupuestoFlete.Item(i).propClienteDestino.Substring(0, 20) + "..."
                End If
                If listaPresupuestoFlete.Item(i).propClienteOrigen.Length > 20 Then
                    listaPresupuestoFlete.Item(i).propClienteOrigen = listaPresupuestoFlete.Item(i).propClienteOrigen.Substring(0, 20) + "..."
                End If
                ' Kilos and bultos are compared as text, so a long number is cut too: "123456789"
                ' becomes "12345678...".
                If listaPresupuestoFlete.Item(i).propKilos.Length > 8 Then
                    listaPresupuestoFlete.Item(i).propKilos = listaPresupuestoFlete.Item(i).propKilos.Substring(0, 8) + "..."
                End If
                If listaPresupuestoFlete.Item(i).propCantBultos.Length > 8 Then
                    listaPresupuestoFlete.Item(i).propCantBultos = listaPresupuestoFlete.Item(i).propCantBultos.Substring(0, 8) + "..."
                End If

                ' The limit uses the A2 height of 1684 points minus ALTO_PDF (20), so a new page
                ' starts once posicionFila passes 1664. On the A2 page a row is drawn at A2.Height
                ' minus posicionFila, which is 1684 minus posicionFila.
                If PageSize.A2.Height - ALTO_PDF - posicionFila < 0 Then


                    ' On a new page the headers go at 100 from the top and the first row at 115,
                    ' 15 higher than on the first page. With 105 items, the first page holds 104
                    ' rows from y 1554 down to y 9, and the 105th goes at y 1569 on page two.
                    posicionFila = 100


                    ' The open text block is ended before NewPage and a new one begun after it, so
                    ' each page's text is opened and closed on that page.
                    cb.EndText()

                    documento.NewPage()
                    'UNA VEZ ENCONTRADO LO INICIAMOS 
                    cb.BeginText()

                    'ESCRIBIMOS NUESTRA COLUMNA EN NEGRITA
                    cb.SetFontAndSize(bfbold, 12)
                    cb.SetFontAndSize(bfbold, 12)
                    cb.SetFontAndSize(bfbold, 12)
                    cb.ShowTextAligned(0, "Prop.", 20, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "F. Planif.", 70, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Cliente", 140, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Env.", 240, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Tipo Camión", 270, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Kilos", 410, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Bultos", 440, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Desde", 490, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Hasta", 620, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Folio", 750, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Observaciones", 800, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Chofer", 1000, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "Matricula", 1130, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    ' Switches back to the row font; without this, the following rows would be
                    ' drawn in bold at 12.
                    cb.SetFontAndSize(bf, 9)

                End If

                ' The advance comes before drawing, so the first row sits 15 below the header row.
                posicionFila = posicionFila + 15

                ' Every column calls ToString on a property, so any property that is Nothing
                ' throws here. The Catch then deletes the file and rethrows.
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propId.ToString, 20, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propFechaPlanificado.ToString, 70, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propCliente.ToString, 140, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propEstado.ToString, 240, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propTipoCamion.ToString, 270, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propKilos.ToString, 410, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propCantBultos.ToString, 440, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propClienteOrigen.ToString, 490, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propClienteDestino.ToString, 620, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propFolio.ToString, 750, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propDescripcion.ToString, 800, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propChofer.ToString, 1000, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaPresupuestoFlete.Item(i).propMatricula.ToString, 1130, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)

            Next

            ' EndText closes the last page's text block before Close finishes the document; Flush
            ' pushes the writer's buffered output first.
            cb.EndText()
            escribir.Flush()
            documento.Close()

        Catch ex As Exception
            ' Cleanup runs only if the FileStream got as far as creating the file.
            If File.Exists(ruta) Then
                ' Determinar si hay un identificador abierto
                If documento.IsOpen() Then
                    ' Cerrar el documento
                    documento.Close()
                End If
                Try
                    File.Delete(ruta)

                Catch ee As Exception
                    MessageBox.Show("El documento pdf está abierto, cierrelo e intentelo nuevamente", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If
            ' The caller learns that no sheet was written, and the file is not opened.
            Throw
        Finally
            ' iTextSharp.LGPLv2.Core leaves the stream open after Close, which would keep the
            ' viewer from opening the sheet.
            If salida IsNot Nothing Then salida.Close()
        End Try

        ' Reached only on success, because the Catch always rethrows.
        cb = Nothing
        escribir = Nothing
        documento = Nothing

        ' UseShellExecute hands the path to the shell, which opens the PDF with its associated
        ' program instead of trying to run it.
        Dim p = New ProcessStartInfo()
        p.UseShellExecute = True
        p.FileName = ruta
        abrirArchivo(p)


    End Sub

    ''' <summary>
    ''' Works like crearPDFPlanilla but for Remito items, writing to C:\PlanillasFacturacionRemito
    ''' with a fixed title instead of a date range. Its title and first-page headers use bold 14 and
    ''' its rows size 12.
    ''' </summary>
    Public Sub crearPDFFacturacion(listaRemitos As List(Of Remito))

        Dim documento As New Document(PageSize.A2, 0, 0, 0, 0)
        ' Does nothing when the folder already exists.
        System.IO.Directory.CreateDirectory("C:\PlanillasFacturacionRemito")

        Dim escribir As PdfWriter
        Dim cb As PdfContentByte
        Dim bf As BaseFont
        Dim bfbold As BaseFont

        Dim r As New Random
        Dim numeroAleatorio As String = r.Next()
        ' No argument goes into the name, so only the random number makes paths differ; the same
        ' number overwrites the earlier file.
        Dim ruta As String = "C:\PlanillasFacturacionRemito\" & numeroAleatorio & "PlanillaFacturacion.pdf"
        Dim salida As FileStream = Nothing
        ' Bottom reserve in points used by the page-break test, the same value as in the planning
        ' sheet.
        Dim ALTO_PDF = 20


        Dim logo As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "selmevia.png"))
        logo.ScalePercent(50)
        logo.SetAbsolutePosition(20, iTextSharp.text.PageSize.A2.Height - 40)

        Dim fondo As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "fondo_fecha.png"))
        fondo.ScalePercent(50)
        fondo.SetAbsolutePosition(20, iTextSharp.text.PageSize.A2.Height - 100)

        Dim fondoCabeceras As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "fondo_cabeceras.png"))
        fondoCabeceras.ScalePercent(80)
        fondoCabeceras.SetAbsolutePosition(20, iTextSharp.text.PageSize.A2.Height - 118)

        Try

            salida = New FileStream(ruta, FileMode.Create, FileAccess.Write, FileShare.None)
            escribir = PdfWriter.GetInstance(documento, salida)
            documento.Open()
            cb = escribir.DirectContent
            documento.NewPage()

            cb.BeginText()
            bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.NORMAL).BaseFont
            bfbold = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.BOLD).BaseFont
            'AGREGAMOS LA IMAGEN AL DOCUMENTO
            documento.Add(logo)
            documento.Add(fondo)
            documento.Add(fondoCabeceras)

            ' Distance from the top edge; each line is drawn at A2.Height minus this value.
            Dim posicionFila = 100

            'ESCRIBIMOS NUESTRA COLUMNA EN NEGRITA
            cb.SetFontAndSize(bfbold, 14)
            ' The title is at a fixed 80 from the top, independent of posicionFila.
            cb.ShowTextAligned(0, "Planilla de facturación ", 30, iTextSharp.text.PageSize.A2.Height - 80, 0)

            posicionFila = posicionFila + 15

            'ESCRIBIMOS NUESTRA COLUMNA EN NEGRITA
            cb.SetFontAndSize(bfbold, 14)
            ' These x positions must match the row columns below, one for one.
            cb.ShowTextAligned(0, "TIPO", 20, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "FECHA", 90, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "CLIENTE", 170, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "NRO", 290, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "DUA", 340, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "FACT", 450, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "REF", 500, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "DESC", 550, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "DESTINO", 700, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "BULTO", 790, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "MAT", 880, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "NOMBRE", 950, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
            cb.ShowTextAligned(0, "PERSONAL", 1110, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)


            ' Rows use the regular face at 12.
            cb.SetFontAndSize(bf, 12)
            For i = 0 To listaRemitos.Count - 1
                ' Long fields are cut and "..." added, since text is not wrapped. A 20-character
                ' Sres becomes 15 characters plus "...". The result is assigned back to the item.
                If listaRemitos.Item(i).Sres.Length > 15 Then
                    listaRemitos.Item(i).Sres = listaRemitos.Item(i).Sres.Substring(0, 15) + "..."
                End If
                If listaRemitos.Item(i).Bultos.Length > 8 Then
                    listaRemitos.Item(i).Bultos = listaRemitos.Item(i).Bultos.Substring(0, 8) + "..."
                End If
                If listaRemitos.Item(i).Dua.Length > 8 Then
                    listaRemitos.Item(i).Dua = listaRemitos.Item(i).Dua.Substring(0, 8) + "..."
                End If
                If listaRemitos.Item(i).Descripcion.Length > 15 Then
                    listaRemitos.Item(i).Descripcion = listaRemitos.Item(i).Descripcion.Substring(0, 15) + "..."
                End If
                If listaRemitos.Item(i).Destino.Length > 8 Then
                    listaRemitos.Item(i).Destino = listaRemitos.Item(i).Destino.Substring(0, 8) + "..."
                End If
                If listaRemitos.Item(i).Nombre.Length > 15 Then
                    listaRemitos.Item(i).Nombre = listaRemitos.Item(i).Nombre.Substring(0, 15) + "..."
                End If


                ' The limit is 1684 - 20 = 1664 points of posicionFila, taken from the A2 height
                ' that the rows are placed against.
                If PageSize.A2.Height - ALTO_PDF - posicionFila < 0 Then


                    ' The same break as the planning sheet: headers at 100 from the top and the
                    ' first row at 115 on every later page.
                    posicionFila = 100


                    cb.EndText()

                    documento.NewPage()
                    'UNA VEZ ENCONTRADO LO INICIAMOS 
                    cb.BeginText()

                    ' The later SetFontAndSize calls override this one, so headers on later pages
                    ' come out in bold 12, not the 14 used on the first page.
                    cb.SetFontAndSize(bfbold, 14)

                    'ESCRIBIMOS NUESTRA COLUMNA EN NEGRITA
                    cb.SetFontAndSize(bfbold, 12)
                    cb.SetFontAndSize(bfbold, 12)
                    cb.SetFontAndSize(bfbold, 12)

                    cb.ShowTextAligned(0, "TIPO", 20, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "FECHA", 90, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "CLIENTE", 170, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "NRO", 290, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "DUA", 340, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "FACT", 450, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "REF", 500, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "DESC", 550, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "DESTINO", 700, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "BULTO", 790, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "MAT", 880, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "NOMBRE", 950, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                    cb.ShowTextAligned(0, "PERSONAL", 1110, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)

                    ' Restores the row font after the headers.
                    cb.SetFontAndSize(bf, 12)

                End If



                ' The advance comes before drawing, so each row sits 15 below the previous line.
                posicionFila = posicionFila + 15

                cb.ShowTextAligned(0, listaRemitos.Item(i).Tipo.ToString, 20, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                ' Keeps only the first ten characters of Fecha's text form. If that text is
                ' shorter than ten characters, this throws, and the Catch deletes the file and
                ' rethrows.
                cb.ShowTextAligned(0, listaRemitos.Item(i).Fecha.ToString.Substring(0, 10), 90, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Sres.ToString, 170, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Id.ToString, 290, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Dua.ToString, 340, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Factura.ToString, 450, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Referencia.ToString, 500, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Descripcion.ToString, 550, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Destino.ToString, 700, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Bultos.ToString, 790, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Matricula.ToString, 880, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).Nombre.ToString, 950, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)
                cb.ShowTextAligned(0, listaRemitos.Item(i).PersonalCarga.ToString, 1110, iTextSharp.text.PageSize.A2.Height - posicionFila, 0)

            Next


            ' Ends the last text block before closing the document.
            cb.EndText()
            escribir.Flush()
            documento.Close()

        Catch ex As Exception
            ' Deletes only a file that was actually created, closing the document first.
            If File.Exists(ruta) Then
                ' Determinar si hay un identificador abierto
                If documento.IsOpen() Then
                    ' Cerrar el documento
                    documento.Close()
                End If
                Try
                    File.Delete(ruta)

                Catch ee As Exception
                    MessageBox.Show("El documento pdf está abierto, cierrelo e intentelo nuevamente", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If
            ' The caller learns that no sheet was written, and the file is not opened.
            Throw
        Finally
            ' iTextSharp.LGPLv2.Core leaves the stream open after Close, which would keep the
            ' viewer from opening the sheet.
            If salida IsNot Nothing Then salida.Close()
        End Try

        ' Reached only on success, since the Catch rethrows.
        cb = Nothing
        escribir = Nothing
        documento = Nothing

        Dim p = New ProcessStartInfo()
        ' The shell opens the PDF with its associated program.
        p.UseShellExecute = True
        p.FileName = ruta
        abrirArchivo(p)

    End Sub

    ''' <summary>
    ''' Writes one Remito on a single A4 page under C:\Remitos and opens it. Three template images
    ''' are stacked down the page, and each argument is printed at a fixed spot over them. Values
    ''' are printed as given, with no shortening or wrapping, so long text runs past its box.
    ''' </summary>
    Public Sub crearRemito(ByVal referencia As String, ByVal fecha As String, ByVal cliente As String, ByVal direccion As String, ByVal bultos As String, ByVal descripcion As String, ByVal kilos As String, ByVal camion As String, ByVal chofer As String, ByVal obs As String, ByVal descRem As String, ByVal deposito As String, ByVal cont As String, ByVal hora As String, ByVal terminal As String, ByVal libredeuda As String, ByVal anp As String, ByVal dua As String, ByVal direccionDestino As String)
        ' Does nothing when the folder already exists.
        System.IO.Directory.CreateDirectory("C:\Remitos")
        Dim document As New Document(iTextSharp.text.PageSize.A4, 0, 0, 0, 0)
        Dim writer As PdfWriter
        Dim bf As BaseFont
        Dim bfbold As BaseFont
        Dim cb As PdfContentByte


        Dim plantilla1 As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "plantillaremito1.jpg"))
        plantilla1.ScalePercent(50)
        ' With 50 percent scale, the three templates sit at y 650, 420 and 150 on the 842-point A4
        ' page. The text coordinates below are tied to these positions.
        plantilla1.SetAbsolutePosition(20, 650)

        Dim plantilla2 As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "plantillaremito2.jpg"))
        plantilla2.ScalePercent(50)
        plantilla2.SetAbsolutePosition(20, 420)

        Dim plantilla3 As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "plantillaremito3.jpg"))
        plantilla3.ScalePercent(50)
        plantilla3.SetAbsolutePosition(20, 150)

        Dim r As New Random
        Dim numeroAleatorio As String = r.Next()
        ' Only the random number makes the name unique; a repeat overwrites the earlier note.
        Dim ruta As String = "C:\Remitos\" & numeroAleatorio & "Remito.pdf"
        Dim salida As FileStream = Nothing

        Try
            ' FileShare.None fails if a viewer still holds a file at this path, sending control to
            ' the Catch.
            salida = New FileStream(ruta, FileMode.Create, FileAccess.Write, FileShare.None)
            writer = PdfWriter.GetInstance(document, salida)
            document.Open()
            cb = writer.DirectContent
            document.NewPage()

            ' All text below goes into this one block on the only page.
            cb.BeginText()

            bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.NORMAL).BaseFont
            bfbold = FontFactory.GetFont(FontFactory.HELVETICA, 12, Font.BOLD).BaseFont

            ' No text is drawn at this size; the size-12 call below replaces it before the first
            ' text.
            cb.SetFontAndSize(bfbold, 12)
            document.Add(plantilla1)
            document.Add(plantilla2)
            document.Add(plantilla3)


            cb.SetFontAndSize(bf, 12)
            ' Reference and date sit top right, 60 and 82 points below the top edge.
            cb.ShowTextAligned(0, referencia, 500, 782, 0)
            cb.ShowTextAligned(0, fecha, 500, 760, 0)

            ' Customer lines and the package count use size 10.
            cb.SetFontAndSize(bf, 10)
            cb.ShowTextAligned(0, cliente, 80, 705, 0)
            cb.ShowTextAligned(0, direccion, 80, 690, 0)

            cb.ShowTextAligned(0, bultos, 50, 600, 0)
            ' Size 8 covers descRem and the block from y 500 to 450, which holds more fields in a
            ' smaller area.
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(0, descRem, 150, 600, 0)

            cb.ShowTextAligned(0, hora, 330, 500, 0)
            cb.ShowTextAligned(0, deposito, 150, 500, 0)
            cb.ShowTextAligned(0, anp, 330, 475, 0)
            cb.ShowTextAligned(0, dua, 450, 490, 0)
            cb.ShowTextAligned(0, cont, 150, 475, 0)
            cb.ShowTextAligned(0, terminal, 150, 450, 0)
            cb.ShowTextAligned(0, libredeuda, 260, 450, 0)
            ' Returns to size 10 for the weight and the lower blocks.
            cb.SetFontAndSize(bf, 10)


            cb.ShowTextAligned(0, kilos, 500, 600, 0)
            ' This literal prints the same on every note; the lines under it come from the
            ' arguments.
            cb.ShowTextAligned(0, "EMPRESA EJEMPLO S.A.", 130, 280, 0)
            cb.ShowTextAligned(0, camion, 130, 270, 0)
            cb.ShowTextAligned(0, chofer, 130, 260, 0)
            cb.ShowTextAligned(0, direccionDestino, 130, 250, 0)
            ' obs is printed as one line at the left and runs across the page if long.
            cb.ShowTextAligned(0, obs, 50, 200, 0)

            ' Ends the text block before closing the document.
            cb.EndText()
            writer.Flush()
            document.Close()
        Catch ex As Exception

            ' Deletes only a file that was actually created, closing the document first.
            If File.Exists(ruta) Then
                ' Determinar si hay un identificador abierto
                If document.IsOpen() Then
                    ' Cerrar el documento
                    document.Close()
                End If
                Try
                    File.Delete(ruta)

                Catch ee As Exception
                    MessageBox.Show("El documento pdf está abierto, cierrelo e intentelo nuevamente", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try
            End If
            ' The caller learns that no note was written, and the file is not opened.
            Throw
        Finally
            ' iTextSharp.LGPLv2.Core leaves the stream open after Close, which would keep the
            ' viewer from opening the note.
            If salida IsNot Nothing Then salida.Close()

            ' These references are cleared on both paths, since they are inside the Finally.
            cb = Nothing
            writer = Nothing
            document = Nothing
        End Try
        ' Reached only when the note was written, since a failure is thrown on above.
        Dim p = New ProcessStartInfo()
        ' The shell opens the note with the program associated with PDF files.
        p.UseShellExecute = True
        p.FileName = ruta
        abrirArchivo(p)

    End Sub

    ''' <summary>
    ''' Starts p, which opens its file with the program the system links to it. Mono's shell execute
    ''' runs no such program on Unix and throws, so there the file goes to the desktop's opener,
    ''' xdg-open, by name.
    ''' </summary>
    Public Sub abrirArchivo(p As ProcessStartInfo)
        ' On Unix, only p.FileName is used; any other setting in p is ignored there. The quotes
        ' keep a path with spaces as a single argument.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & p.FileName & """")
        Else
            ' On other platforms the whole ProcessStartInfo is used, including the UseShellExecute
            ' set by the callers.
            Process.Start(p)
        End If
    End Sub

    ''' <summary>
    ''' Maps a month number to its Spanish name in capitals. With no As clause, the String comes
    ''' back typed as Object.
    ''' </summary>
    Public Function NumeroAMes(ByVal n As Integer)
        ' The String cases are compared with the Integer n after conversion, so 3 matches "3".
        ' Case Else catches 12 and also any out-of-range value, so 0 or 13 both give DICIEMBRE.
        Select Case n
            Case "1"
                Return "ENERO"
            Case "2"
                Return "FEBRERO"
            Case "3"
                Return "MARZO"
            Case "4"
                Return "ABRIL"
            Case "5"
                Return "MAYO"
            Case "6"
                Return "JUNIO"
            Case "7"
                Return "JULIO"
            Case "8"
                Return "AGOSTO"
            Case "9"
                Return "SETIEMBRE"
            Case "10"
                Return "OCTUBRE"
            Case "11"
                Return "NOVIEMBRE"
            Case Else
                Return "DICIEMBRE"
        End Select
    End Function

End Class
