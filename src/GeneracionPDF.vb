' Writes one delivery note to an A4 PDF in a Remitos folder beside the application and returns the
' file's path. Four framing images are placed at fixed positions. Every Remito field and one row
' per CostoRemito are then drawn as left-aligned text at absolute coordinates inside a single text
' block. On failure the partial file is deleted when possible and the exception is rethrown, so a
' caller only gets a path for a finished file.
Imports System.Windows
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Public Class GeneracionPDF

    ''' <summary>
    ''' Expects non-null r and listaCostos. r.Id names the file and the stream uses FileMode.Create,
    ''' so a second call for the same Id overwrites the earlier PDF. For example, Id 15 gives the
    ''' application folder plus \Remitos\remito15.pdf.
    ''' </summary>
    Public Function crearPDF(ByVal r As Remito, ByVal listaCostos As List(Of CostoRemito))
        System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Remitos")
        ' Zero margins let every coordinate below be measured straight from the page edge. iText
        ' puts the origin at the lower-left corner, so larger y values sit higher on the 595 x 842
        ' point page.
        Dim document As New Document(PageSize.A4, 0.0F, 0.0F, 0.0F, 0.0F)
        ' Only the BaseFont is kept because SetFontAndSize takes its own size; the 12 here is not
        ' the size the text is drawn at.
        Dim fontBlanca As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.NORMAL).BaseFont
        Dim fontBold As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
        Dim writer As PdfWriter
        Dim cb As PdfContentByte
        ' The images load before the Try, so a missing image raises before any output file exists,
        ' and the Catch cleanup is not reached. Each image is scaled as a percentage and its
        ' lower-left corner is pinned in points.
        Dim recuadroIzquierdo As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "recuadroIzquierdoPDF.jpg"))
        recuadroIzquierdo.ScalePercent(55.0F)
        recuadroIzquierdo.SetAbsolutePosition(45.0F, 655.0F)
        Dim recuadroDerecho As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "recuadroDerecho.jpg"))
        recuadroDerecho.ScalePercent(62.0F)
        recuadroDerecho.SetAbsolutePosition(350.0F, 500.0F)
        Dim recuadroCentral As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "recuadroCentralPDF.jpg"))
        recuadroCentral.ScalePercent(60.0F)
        recuadroCentral.SetAbsolutePosition(45.0F, 280.0F)
        Dim recuadroInferior As Image = Image.GetInstance(IO.Path.Combine(My.Application.Info.DirectoryPath, "recuadroInferiorPDF.jpg"))
        recuadroInferior.ScalePercent(60.0F)
        recuadroInferior.SetAbsolutePosition(45.0F, 30.0F)
        Dim ruta As String = My.Application.Info.DirectoryPath & "\Remitos\remito" & r.Id & ".pdf"
        Dim totalCostosAdicionales As Double
        Dim salida As FileStream = Nothing
        Try

            ' FileShare.None bars other processes while writing. If a viewer already holds the
            ' file, this throws, the Catch cannot delete it, and the close-the-PDF message
            ' appears.
            salida = New FileStream(ruta, FileMode.Create, FileAccess.Write, FileShare.None)
            writer = PdfWriter.GetInstance(document, salida)
            ' The writer must be bound to the stream before Open, and Open must come before any
            ' content is added.
            document.Open()
            cb = writer.DirectContent
            document.NewPage()
            ' Every ShowTextAligned call must sit between BeginText and EndText, with a font set
            ' before the first one.
            cb.BeginText()
            cb.SetFontAndSize(fontBold, 12)
            document.Add(recuadroIzquierdo)
            document.Add(recuadroDerecho)
            document.Add(recuadroCentral)
            document.Add(recuadroInferior)
            cb.SetFontAndSize(fontBold, 12)
            cb.ShowTextAligned(0, r.Empresa + " -", 50, 800, 0)
            cb.ShowTextAligned(0, "ZONA FRANCA LIBERTAD", 50, 780, 0)
            cb.ShowTextAligned(0, "REFERENCIA: " + r.Referencia, 360, 800, 0)
            cb.ShowTextAligned(0, "ENTREGA DE MERCADERÍA", 360, 780, 0)
            cb.SetFontAndSize(fontBlanca, 10)
            cb.ShowTextAligned(0, "SRES: " + r.Sres, 50, 750, 0)
            cb.ShowTextAligned(0, "DOMICILIO: " + r.Domicilio, 50, 730, 0)
            cb.ShowTextAligned(0, "DESTINO: " + r.Destino, 50, 710, 0)
            cb.ShowTextAligned(0, "BULTOS: ", 50, 690, 0)
            cb.ShowTextAligned(0, r.Bultos, 50, 675, 0)
            cb.ShowTextAligned(0, "UNIDADES: ", 130, 690, 0)
            cb.ShowTextAligned(0, r.Unidades, 130, 675, 0)
            cb.ShowTextAligned(0, "DESCRIPCIÓN: ", 200, 690, 0)
            ' The font setting persists in the text block, so the size drops to 8 for the
            ' description and goes back to 10 afterwards.
            cb.SetFontAndSize(fontBlanca, 8)
            cb.ShowTextAligned(0, r.Descripcion, 200, 675, 0)
            cb.SetFontAndSize(fontBlanca, 10)
            cb.ShowTextAligned(0, "HABILITACIÓN NRO : " + r.Habilitacion, 50, 640, 0)
            cb.ShowTextAligned(0, "HORA : " + r.HoraHabilitacion, 200, 640, 0)
            cb.ShowTextAligned(0, "TRANSPORTE: " + r.Transporte, 50, 620, 0)
            cb.ShowTextAligned(0, "MATRICULA: " + r.Matricula, 50, 600, 0)
            cb.ShowTextAligned(0, "HABILICACIÓN: " + r.Habilitacion, 50, 580, 0)
            cb.ShowTextAligned(0, "NOMBRE: " + r.Nombre, 50, 560, 0)
            cb.ShowTextAligned(0, "_______________________________", 50, 450, 0)
            cb.ShowTextAligned(0, "RECIBÍ CONFORME", 50, 430, 0)
            cb.SetFontAndSize(fontBold, 12)
            cb.ShowTextAligned(0, "REMITO: " & r.Id, 360, 750, 0)
            cb.SetFontAndSize(fontBlanca, 10)
            cb.ShowTextAligned(0, "FECHA: " & r.Fecha, 360, 730, 0)
            cb.ShowTextAligned(0, "DUA: " + r.Dua, 360, 710, 0)
            cb.ShowTextAligned(0, "VALOR US$: " + r.Valor, 360, 690, 0)
            cb.ShowTextAligned(0, "CONT: " + r.Cont, 360, 670, 0)
            cb.ShowTextAligned(0, "PSTO: " + r.Psto, 360, 650, 0)
            cb.ShowTextAligned(0, "HORA ENT.: " + r.HoraEntrada, 360, 630, 0)
            cb.ShowTextAligned(0, "HORA SAL.: " + r.HoraSalida, 360, 610, 0)
            cb.ShowTextAligned(0, "PERSONAL CARGA: " + r.PersonalCarga, 360, 590, 0)
            cb.ShowTextAligned(0, "PERSONAL PISO: " + r.PersonalPiso, 360, 570, 0)
            cb.ShowTextAligned(0, "TRASBORDO: " + r.Trasbordo, 360, 550, 0)
            cb.ShowTextAligned(0, "USO ELEVADOR: " + r.UsoElevador, 360, 530, 0)
            cb.ShowTextAligned(0, "TIEMPO CARGA: " + r.TiempoCarga, 360, 510, 0)
            cb.ShowTextAligned(0, "_______________________________", 360, 450, 0)
            cb.ShowTextAligned(0, "ENTREGADO POR", 360, 430, 0)
            cb.SetFontAndSize(fontBold, 12)
            cb.ShowTextAligned(0, "TRABAJOS ESPECIALES ", 200, 400, 0)
            cb.SetFontAndSize(fontBlanca, 10)
            cb.ShowTextAligned(0, "HORAS TRABAJADAS: " + r.HorasTrabajadas, 50, 380, 0)
            cb.ShowTextAligned(0, "PERSONAL: " + r.Personal, 50, 360, 0)
            cb.ShowTextAligned(0, "TAREAS REALIZADAS: " + r.TareasRealizadas, 50, 340, 0)
            cb.ShowTextAligned(0, "MATERIALES: " + r.Materiales, 50, 320, 0)
            cb.ShowTextAligned(0, "DETALLE: " + r.Detalle, 50, 300, 0)
            cb.SetFontAndSize(fontBold, 12)
            cb.ShowTextAligned(0, "COSTOS ADICIONALES ", 200, 260, 0)

            cb.SetFontAndSize(fontBlanca, 8)
            cb.ShowTextAligned(0, "CÓDIGO ", 50, 240, 0)
            cb.ShowTextAligned(0, "DESCRIPCIÓN ", 130, 240, 0)
            cb.ShowTextAligned(0, "M3/VAL", 280, 240, 0)
            cb.ShowTextAligned(0, "DIAS", 330, 240, 0)
            cb.ShowTextAligned(0, "S.TOT.U$S", 380, 240, 0)
            cb.ShowTextAligned(0, "COMENTARIO", 440, 240, 0)
            cb.ShowTextAligned(0, "________________________________________________________________________________________________________________", 50, 230, 0)
            cb.SetFontAndSize(fontBlanca, 8)
            ' inicio is the current row's baseline, starting at 220 and dropping 10 per cost.
            ' Three costs sit at 220, 210 and 200, with TOTAL at 190; nineteen costs bring TOTAL
            ' to 30, just above the invoice line at 20.
            Dim inicio As Integer = 220
            Dim i As Integer

            For i = 0 To listaCostos.Count - 1
                ' Each row's rule is drawn 2 points under its baseline so it underlines that row.
                cb.ShowTextAligned(0, "________________________________________________________________________________________________________________", 50, inicio - 2, 0)
                cb.ShowTextAligned(0, listaCostos(i).CodigoCosto, 50, inicio, 0)
                cb.ShowTextAligned(0, listaCostos(i).Costo, 130, inicio, 0)
                cb.ShowTextAligned(0, listaCostos(i).MontoReal, 380, inicio, 0)
                If Not listaCostos(i).Comentario Is Nothing Then
                    cb.ShowTextAligned(0, listaCostos(i).Comentario, 440, inicio, 0)
                End If
                inicio = inicio - 10

                ' Any exception while adding an amount ends in the Catch, like any other drawing
                ' failure.
                totalCostosAdicionales += listaCostos(i).MontoReal
            Next
            ' With an empty list the loop is skipped and "TOTAL: 0" is printed at y 220.
            cb.ShowTextAligned(0, "TOTAL: " & totalCostosAdicionales, 380, inicio, 0)
            cb.SetFontAndSize(fontBold, 12)
            cb.ShowTextAligned(0, "N° FACTURA: " + r.Factura, 50, 20, 0)
            cb.EndText()
            writer.Flush()

            document.Close()
        Catch ex As Exception
            ' File.Exists matters because the failure may come before the stream created the file.
            ' The document is closed first so the writer lets go of it; if Delete still fails, the
            ' user is asked to close the PDF, and the exception is rethrown either way.
            If File.Exists(ruta) Then
                If document.IsOpen = True Then
                    document.Close()
                End If
                Try
                    File.Delete(ruta)
                Catch exc As Exception
                    MessageBox.Show("El documento pdf está abierto, cierrelo e intentelo nuevamente", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' The caller learns that no PDF was written, and does not open its path.
            Throw
        Finally
            ' iTextSharp.LGPLv2.Core leaves the stream open after Close, or after a Close that
            ' throws, which would keep the next PDF of this note from opening the same file.
            If salida IsNot Nothing Then salida.Close()
            cb = Nothing
            writer = Nothing
            document = Nothing
        End Try

        ' The path is returned only when the PDF was written.
        Return ruta
    End Function


End Class
