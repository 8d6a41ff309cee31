' Draws a reception or delivery note onto one printed page from a PrintPage event. imprimirRemito
' has crearRecuadros paint the background boxes first, then writes the header, the consignee and
' transport column, an optional special-work section, the note column and an optional cost table.
' esAduana removes the special work, the central box and the costs; esDeposito removes only the
' costs, the lower box and the invoice number. All positions are fixed numbers on a y axis that
' grows downward, so text offsets must stay in step with the box corners.
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms

Public Class Impresion

    ''' <summary>
    ''' Expects non-null r and e; listaCostos is read only when both flags are False. Nothing here
    ''' sets e.HasMorePages, so the page count is left to the caller's handler.
    ''' </summary>
    Public Sub imprimirRemito(ByVal r As Remito, ByVal e As PrintPageEventArgs, ByVal listaCostos As List(Of CostoRemito), ByVal esDeposito As Boolean, ByVal esAduana As Boolean)

        ' The fonts are created for each page and disposed at the end; fuenteChica is used only
        ' for cost rows.
        Dim fuente As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point, 0)
        Dim fuenteChica As New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        Dim fuenteGrande As New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point, 0)
        ' IArea_Height and IArea_Left act as the y and x origin of the current block and are
        ' reassigned between sections. Every offset is relative to the last value set: SRES, for
        ' example, lands at 70 + 60 = 130.
        Dim IArea_Height As Integer = 20
        Dim IArea_Left As Integer = 20

        Dim nombreDoc As String
        ' INGRESO gives RECEPCION DE MERCADERIA and EGRESO gives ENTREGA DE MERCADERIA. Any other
        ' Tipo leaves nombreDoc Nothing, so the title reads only " MERCADERIA".
        If r.Tipo = "INGRESO" Then
            nombreDoc = "RECEPCION DE"
        ElseIf r.Tipo = "EGRESO" Then
            nombreDoc = "ENTREGA DE"
        Else

        End If
        ' The boxes are painted before any text so the text lands on top. The 70 passed as y is
        ' added to every box corner.
        crearRecuadros(IArea_Left, IArea_Height + 50, e, esDeposito, esAduana)
        e.Graphics.DrawString(r.Empresa + " -", fuenteGrande, System.Drawing.Brushes.Black, IArea_Left, IArea_Height)
        e.Graphics.DrawString("ZONA FRANCA LIBERTAD", fuenteGrande, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 20)



        e.Graphics.DrawString("REFERENCIA: " + r.Referencia, fuenteGrande, System.Drawing.Brushes.Black, IArea_Left + 500, IArea_Height)
        e.Graphics.DrawString(nombreDoc + " MERCADERIA", fuenteGrande, System.Drawing.Brushes.Black, IArea_Left + 500, IArea_Height + 30)

        ' The underscore strings drawn 5 units below a label serve as ruled lines.
        IArea_Height = 70
        e.Graphics.DrawString("SRES: " + r.Sres, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 60)
        e.Graphics.DrawString("___________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 65)
        e.Graphics.DrawString("DOMICILIO: " + r.Domicilio, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 80)
        e.Graphics.DrawString("___________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 85)
        e.Graphics.DrawString("DESTINO: " + r.Destino, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 100)
        ' BULTOS, UNIDADES and DESCRIPCION form columns at x offsets 0, 130 and 260. Labels sit at
        ' y 190 and values at 210, inside the left box that spans y 185 to 265.
        e.Graphics.DrawString("BULTOS: ", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 120)
        e.Graphics.DrawString(r.Bultos, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 140)
        e.Graphics.DrawString("UNIDADES: ", fuente, System.Drawing.Brushes.Black, IArea_Left + 130, IArea_Height + 120)
        e.Graphics.DrawString(r.Unidades, fuente, System.Drawing.Brushes.Black, IArea_Left + 130, IArea_Height + 140)
        e.Graphics.DrawString("DESCRIPCION: ", fuente, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 120)
        e.Graphics.DrawString(r.Descripcion, fuente, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 140)
        e.Graphics.DrawString("HABILITACION: ", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 200)
        e.Graphics.DrawString("___________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 205)
        e.Graphics.DrawString(r.Habilitacion, fuente, System.Drawing.Brushes.Black, IArea_Left + 130, IArea_Height + 200)
        e.Graphics.DrawString("HORA:", fuente, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 200)
        e.Graphics.DrawString(r.HoraHabilitacion, fuente, System.Drawing.Brushes.Black, IArea_Left + 360, IArea_Height + 200)
        ' Labels come first, then their values at x + 130 on the same baselines, 310 to 370.
        e.Graphics.DrawString("TRANSPORTE", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 240)
        e.Graphics.DrawString("___________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 245)
        e.Graphics.DrawString("MATRICULA", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 260)
        e.Graphics.DrawString("___________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 265)
        e.Graphics.DrawString("REMOLQUE", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 280)
        e.Graphics.DrawString("___________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 285)
        e.Graphics.DrawString("NOMBRE", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 300)
        e.Graphics.DrawString("___________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 305)
        e.Graphics.DrawString(r.Transporte, fuente, System.Drawing.Brushes.Black, IArea_Left + 130, IArea_Height + 240)
        e.Graphics.DrawString(r.Matricula, fuente, System.Drawing.Brushes.Black, IArea_Left + 130, IArea_Height + 260)
        e.Graphics.DrawString(r.Remolque, fuente, System.Drawing.Brushes.Black, IArea_Left + 130, IArea_Height + 280)
        e.Graphics.DrawString(r.Nombre, fuente, System.Drawing.Brushes.Black, IArea_Left + 130, IArea_Height + 300)
        e.Graphics.DrawString("_______________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 400)
        e.Graphics.DrawString("RECIBI CONFORME", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 420)

        ' Drawn only when esAduana is False, matching the central box. The title uses the old
        ' origin (70 + 460 = 530). The origin then moves to 140, putting the rows at 550 to 630
        ' and the detail at 650, all inside the box from 520 to 690.
        If esAduana = False Then
            e.Graphics.DrawString("TRABAJOS ESPECIALES", fuenteGrande, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 460)
            IArea_Height = 140
            e.Graphics.DrawString("HORAS TRABAJADAS:", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 410)
            e.Graphics.DrawString("__________________________________________________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 415)
            e.Graphics.DrawString("PERSONAL:", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 430)
            e.Graphics.DrawString("__________________________________________________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 435)
            e.Graphics.DrawString("TAREAS REALIZADAS:", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 450)
            e.Graphics.DrawString("__________________________________________________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 455)
            e.Graphics.DrawString("MATERIALES:", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 470)
            e.Graphics.DrawString("__________________________________________________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 475)
            e.Graphics.DrawString("DETALLE:", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 490)
            ' Values go at x + 260 on their labels' baselines. DETALLE instead gets a full-width
            ' line of its own below its label.
            e.Graphics.DrawString(r.HorasTrabajadas, fuente, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 410)
            e.Graphics.DrawString(r.Personal, fuente, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 430)
            e.Graphics.DrawString(r.TareasRealizadas, fuente, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 450)
            e.Graphics.DrawString(r.Materiales, fuente, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 470)
            e.Graphics.DrawString(r.Detalle, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 510)
        End If



        ' The note column restarts from y 70 at x 500, inside the right box at x 490 to 750 and y
        ' 100 to 420.
        IArea_Height = 70
        IArea_Left = 500

        e.Graphics.DrawString("REMITO N°: " + r.Numero, fuenteGrande, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 40)
        e.Graphics.DrawString("FECHA: " & r.Fecha, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 80)
        e.Graphics.DrawString("DUA: " + r.Dua, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 100)
        e.Graphics.DrawString("VALOR US$: " + r.Valor, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 120)
        e.Graphics.DrawString("CONT: " + r.Cont, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 140)
        e.Graphics.DrawString("PSTO: " + r.Psto, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 160)
        e.Graphics.DrawString("HORA ENT.: " + r.HoraEntrada, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 180)
        e.Graphics.DrawString("HORA SAL.: " + r.HoraSalida, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 200)
        e.Graphics.DrawString("PERSONAL CARGA: " + r.PersonalCarga, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 220)
        e.Graphics.DrawString("PERSONAL A PISO: " + r.PersonalPiso, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 240)
        e.Graphics.DrawString("TRASBORDO: " + r.Trasbordo, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 260)
        e.Graphics.DrawString("USO ELEVADOR: " + r.UsoElevador, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 280)
        e.Graphics.DrawString("TIEMPO CARGA: " + r.TiempoCarga, fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 300)
        e.Graphics.DrawString("_______________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 400)
        e.Graphics.DrawString("ENREGADO POR", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 420)


        ' Uses the same condition crearRecuadros applies to the lower box. IArea_Height is still
        ' 70 here, so the title lands at 700, the headings at 750 and the rows from 770.
        If esDeposito = False And esAduana = False Then
            IArea_Left = 20
            e.Graphics.DrawString("COSTOS ADICIONALES", fuenteGrande, System.Drawing.Brushes.Black, IArea_Left + 260, IArea_Height + 630)
            IArea_Height = 750
            e.Graphics.DrawString("CODIGO", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height)
            e.Graphics.DrawString("DESCRIPCIÓN", fuente, System.Drawing.Brushes.Black, IArea_Left + 80, IArea_Height)
            e.Graphics.DrawString("M3/VALOR", fuente, System.Drawing.Brushes.Black, IArea_Left + 300, IArea_Height)
            e.Graphics.DrawString("DIAS", fuente, System.Drawing.Brushes.Black, IArea_Left + 400, IArea_Height)
            e.Graphics.DrawString("SUB TOTAL US$", fuente, System.Drawing.Brushes.Black, IArea_Left + 500, IArea_Height)
            e.Graphics.DrawString("__________________________________________________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 5)
            ' An empty list skips the rows and TOTAL, but the headings and the invoice number are
            ' still drawn.
            If listaCostos.Count > 0 Then
                Dim totalCostosAdicionales As Double

                IArea_Height = 770

                Dim i As Integer
                ' Each cost takes 20 units: three costs sit at 770, 790 and 810, and TOTAL follows
                ' at 850. TOTAL reaches the lower box's bottom edge at 1070 with 14 costs.
                For i = 0 To listaCostos.Count - 1
                    e.Graphics.DrawString(listaCostos(i).CodigoCosto, fuenteChica, System.Drawing.Brushes.Black, IArea_Left, IArea_Height)
                    e.Graphics.DrawString(listaCostos(i).Costo, fuenteChica, System.Drawing.Brushes.Black, IArea_Left + 80, IArea_Height)

                    e.Graphics.DrawString(listaCostos(i).MontoReal, fuenteChica, System.Drawing.Brushes.Black, IArea_Left + 500, IArea_Height)
                    ' The empty amount has already been drawn blank. Only the sum takes it as 0;
                    ' the caller's list item keeps its blank amount.
                    Dim monto As String = listaCostos(i).MontoReal
                    If monto = "" Then
                        monto = 0
                    End If
                    ' The String amount is converted to Double for the addition, so amounts "10",
                    ' "" and "5" add up to 15.
                    totalCostosAdicionales = totalCostosAdicionales + monto

                    ' The rule sits 3 units below the row so it runs under that row's text.
                    e.Graphics.DrawString("__________________________________________________________________________________________", fuente, System.Drawing.Brushes.Black, IArea_Left, IArea_Height + 3)

                    IArea_Height = IArea_Height + 20
                Next i


                ' Concatenating with & prints the total in the Double's default string form.
                e.Graphics.DrawString("TOTAL: " & totalCostosAdicionales, fuenteGrande, System.Drawing.Brushes.Black, IArea_Left + 500, IArea_Height + 20)

            End If
            ' The invoice number has a fixed y of 1100, just below the lower box, whatever the
            ' number of cost rows.
            e.Graphics.DrawString("N° FACTURA: " + r.Factura, fuenteGrande, System.Drawing.Brushes.Black, IArea_Left, 1100)

        End If
        ' The fonts live only for this page and are released once all the text is drawn.
        fuente.Dispose()
        fuenteChica.Dispose()
        fuenteGrande.Dispose()


    End Sub


    ''' <summary>
    ''' Paints the background images for imprimirRemito, offsetting every corner by y. The left and
    ''' right boxes are always drawn; the central box appears only when esAduana is False, and the
    ''' lower box only when both flags are False.
    ''' </summary>
    Public Sub crearRecuadros(ByVal x As Integer, ByVal y As Integer, ByVal e As PrintPageEventArgs, ByVal esDeposito As Boolean, ByVal esAduana As Boolean)
        ' All four images are loaded on every call, even the ones not drawn, and each is disposed
        ' at the end. Image.FromFile keeps its file locked until then.
        Dim recuadroIzquierdo As Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "recuadroIzquierdo.jpg"))
        Dim recuadroDerecho As Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "recuadroDerecho.jpg"))
        Dim recuadroCentral As Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "recuadroCentral.jpg"))
        Dim recuadroInferior As Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "recuadroInferior.jpg"))

        ' DrawImage with three points maps the image's upper-left, upper-right and lower-left
        ' corners onto them, stretching it to fit. With y 70 the left box spans x 10 to 450 and y
        ' 185 to 265.
        Dim puntoUnoIzq As New System.Drawing.Point(10, y + 115)
        Dim puntoDosIzq As New System.Drawing.Point(450, y + 115)
        Dim puntoTresIzq As New System.Drawing.Point(10, y + 195)
        Dim recuadroIzquierdoPuntos As System.Drawing.Point() = {puntoUnoIzq, puntoDosIzq, puntoTresIzq}

        ' With y 70 the right box spans y 100 to 420, framing the note column.
        Dim puntoUnoDer As New System.Drawing.Point(490, y + 30)
        Dim puntoDosDer As New System.Drawing.Point(750, y + 30)
        Dim puntoTresDer As New System.Drawing.Point(490, y + 350)
        Dim recuadroDerechoPuntos As System.Drawing.Point() = {puntoUnoDer, puntoDosDer, puntoTresDer}

        If esAduana = False Then
            ' With y 70 this box covers y 520 to 690, where the special-work block is drawn.
            Dim puntoUnoCen As New System.Drawing.Point(10, y + 450)
            Dim puntoDosCen As New System.Drawing.Point(750, y + 450)
            Dim puntoTresCen As New System.Drawing.Point(10, y + 620)
            Dim recuadroCentralPuntos As System.Drawing.Point() = {puntoUnoCen, puntoDosCen, puntoTresCen}
            e.Graphics.DrawImage(recuadroCentral, recuadroCentralPuntos)
        End If

        If esAduana = False And esDeposito = False Then
            ' With y 70 this box covers y 740 to 1070 and holds the cost headings and rows; the
            ' cost title at 700 sits just above it.
            Dim puntoUnoIn As New System.Drawing.Point(10, y + 670)
            Dim puntoDosIn As New System.Drawing.Point(750, y + 670)
            Dim puntoTresIn As New System.Drawing.Point(10, y + 1000)
            Dim recuadroInferiorPuntos As System.Drawing.Point() = {puntoUnoIn, puntoDosIn, puntoTresIn}
            e.Graphics.DrawImage(recuadroInferior, recuadroInferiorPuntos)
        End If



        ' None of the four boxes overlap, so drawing these two last does not change the printed
        ' result.
        e.Graphics.DrawImage(recuadroIzquierdo, recuadroIzquierdoPuntos)
        e.Graphics.DrawImage(recuadroDerecho, recuadroDerechoPuntos)
        recuadroIzquierdo.Dispose()
        recuadroDerecho.Dispose()
        recuadroCentral.Dispose()
        recuadroInferior.Dispose()

    End Sub

End Class
