''' <summary>
''' Exercises the utility and data classes: the PDF for the weekly freight sheet, the remito drawn
''' on its template, the chart exported to PDF, the month, key and date helpers, the query for
''' unsent remitos, and the SSH connection while the Chilkat component is not unlocked. The PDF
''' tests read back the text of the file that was written. The pending-remito test resets the
''' database first. The SSH test redirects Console output and restores it in Finally, then counts
''' the lines that report the component is not unlocked.
''' </summary>
Public Class UtilidadesTests

    <Fact>
    Sub LaPlanillaDeFletesCortaTextosLargosYPasaDePagina()
        Dim fletes As New List(Of PresupuestoFlete)
        ' 110 rows are more than one page holds, so the sheet must run onto a second page.
        For i = 1 To 110
            fletes.Add(New PresupuestoFlete With {.propId = "P" & i, .propFechaPlanificado = "15/12", .propCliente = "Cliente con nombre largo " & i, .propEstado = "S",
                       .propTipoCamion = "Semi", .propKilos = "1200", .propCantBultos = "4", .propClienteOrigen = "Origen", .propClienteDestino = "Destino",
                       .propFolio = "F" & i, .propDescripcion = "Descripcion", .propChofer = "Chofer", .propMatricula = "ABC" & i})
        Next
        Dim pdf As String = ArchivoNuevo(Sub() Call New Utilidades().crearPDFPlanilla(fletes, "14-12-2026", "20-12-2026"), "*-semana-del-14-12-2026.pdf")
        ' The extracted text is split into pages on form feed, character 12.
        Dim paginas() As String = TextoPdf(pdf).Split(ChrW(12))
        Assert.Contains("SEMANA DEL 14-12-2026 AL 20-12-2026", paginas(0))
        ' A client name longer than its column is cut to 15 characters followed by three dots.
        Assert.Contains("Cliente con nom...", paginas(0))
        ' Spaces are removed because column padding comes before the line end; ABC1 followed by a
        ' newline cannot match ABC10 or ABC110.
        Assert.Contains("ABC1" & vbLf, paginas(0).Replace(" ", ""))
        Assert.Contains("ABC110", paginas(1))
        ' Splitting the joined pages on Semi gives 111 parts, one more than the 110 rows, so each
        ' row is printed once across the pages.
        Assert.Equal(110, String.Join("", paginas).Split({"Semi"}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact>
    Sub ElRemitoSobrePlantillaYElGraficoSeEscribenEnPdf()
        ' V1X to V19X are distinct, and the closing X keeps V1X from matching inside V10X.
        Dim valores() As String = Enumerable.Range(1, 19).Select(Function(i) "V" & i & "X").ToArray()
        Dim pdf As String = ArchivoNuevo(Sub() Call New Utilidades().crearRemito(valores(0), valores(1), valores(2), valores(3), valores(4), valores(5), valores(6), valores(7), valores(8), valores(9),
                                                                       valores(10), valores(11), valores(12), valores(13), valores(14), valores(15), valores(16), valores(17), valores(18)), "*Remito.pdf")
        Dim contenido As String = TextoPdf(pdf)
        ' The code draws descRem and not its descripcion argument, the sixth.
        Assert.All(valores.Where(Function(v) v <> "V6X"), Sub(v) Assert.Contains(v, contenido))

        Dim grafico As String = Path.GetDirectoryName(GetType(Utilidades).Assembly.Location) & "\grafico.pdf"
        ' The old chart file is deleted so that the check reads only what graficoAPDF writes next
        ' to the assembly.
        File.Delete(grafico)
        Call New Utilidades().graficoAPDF()
        Assert.StartsWith("%PDF", File.ReadAllText(grafico))
    End Sub

    <Fact>
    Sub LasReglasDeMesesTeclasYFechas()
        Dim u As New Utilidades
        Assert.Equal({"ENERO", "SETIEMBRE", "DICIEMBRE"}, {u.NumeroAMes(1), u.NumeroAMes(9), u.NumeroAMes(12)})
        ' BloquearEscritura turns a digit into 0 but passes backspace 8 and Enter 13 through.
        Assert.Equal({0S, 8S, 13S}, {u.BloquearEscritura(AscW("5")), u.BloquearEscritura(8), u.BloquearEscritura(13)})
        ' SoloNumeros passes the comma through and turns a letter into 0, again keeping 8 and 13.
        Assert.Equal({AscW(","), 0, 8, 13}, {CInt(u.SoloNumeros(AscW(","))), u.SoloNumeros(AscW("a")), u.SoloNumeros(8), u.SoloNumeros(13)})
        ' Dates are written year-month-day, with the month and day padded to two digits.
        Assert.Equal("2026-03-05", u.formatearFechas(New Date(2026, 3, 5)))
    End Sub

    <Fact>
    Sub LosRemitosSinEnviarDejanAfueraLosEnviados()
        Reiniciar()
        NuevoRemito("INGRESO", "Acme")
        NuevoRemito("INGRESO", "Beta")
        NuevoRemito("EGRESO", "Gama", "1")
        ' Marking remito 1 as ENVIADO_OF leaves only Beta and Gama pending, in the order they were
        ' inserted.
        Call New pRemito().actualizarEstado(New Remito With {.Id = 1, .Tipo = "INGRESO", .Estado = "ENVIADO_OF"})
        Dim pendientes As List(Of Remito) = New pRemito().obtenerRemitosSinEnviar()
        Assert.Equal({"Beta", "Gama"}, pendientes.Select(Function(r) r.Sres).ToArray())
    End Sub

    <Fact>
    Sub SinLicenciaDeChilkatElModoRemotoNoConectaYLoInforma()
        Dim salida As New StringWriter
        Dim anterior As TextWriter = Console.Out
        Console.SetOut(salida)
        Try
            Dim ssh As New conexionBaseSSH
            ' Without an unlocked component, both the connection string and the SSH session come
            ' back as Nothing.
            Assert.Null(ssh.obtenerCadenaConexionBD())
            Assert.Null(ssh.conexionSSH())
            ssh.cerrarConexionSSH()
        Finally
            Console.SetOut(anterior)
        End Try
        ' Exactly three console lines must mention "not unlocked".
        Assert.Equal(3, salida.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Count(Function(l) l.Contains("not unlocked")))
    End Sub

End Class
