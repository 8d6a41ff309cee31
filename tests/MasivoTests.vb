''' <summary>
''' Covers the two bulk forms. Each lists clients by their storage or canon flag in a DataGridView
''' and, through the private cmdGenerar_Click, saves one note per row, numbered on from the highest
''' note of that type, with a single cost line. A row with an empty required cell stops generation
''' with a message and leaves the remito table unchanged.
''' </summary>
Public Class MasivoTests

    Private Sub NuevoCliente(nombre As String, almacenamiento As Boolean, canon As Boolean)
        ' Every client gets the same 501, 12, 3 and 300; only the two flags vary, and they decide
        ' which bulk form lists it.
        Call New pCliente().ingresarCliente(New Cliente(nombre, "", "", "", "", "", "", "", "", "501", "12", "3", "300", almacenamiento, canon))
    End Sub

    Private Function Grilla(frm As Form) As DataGridView
        Return Ctl(Of DataGridView)(frm, "lstLista")
    End Function

    Private Function Columna(frm As Form, indice As Integer) As String()
        Return Base.Columna(Grilla(frm), indice)
    End Function

    <Fact>
    Sub AlmacenajeNumeraSigueTrasBorrarYGeneraRemitoYCosto()
        Reiniciar()
        NuevoCosto("501", "ALMACENAJE GENERAL", 2, 12)
        NuevoRemito("ALMACENAJE", "Vieja", "250")
        NuevoCliente("Acme", True, False)
        NuevoCliente("Beta", True, False)
        NuevoCliente("Gama", False, True)
        Dim frm As New frmIngresoMasivoAlmacenaje
        frm.Show()
        Assert.Equal({"Acme", "Beta"}, Columna(frm, 0))
        ' Numbers continue after ALMACENAJE 250 of Vieja, so Acme gets 251 and Beta 252.
        Assert.Equal({"251", "252"}, Columna(frm, 11))
        Grilla(frm).Rows.RemoveAt(0)
        ' Removing Acme's row renumbers Beta to 251.
        Assert.Equal({"251"}, Columna(frm, 11))

        Grilla(frm).Rows(0).Cells(5).Value = "8"
        ' Cells 5 and 6 end up as the note's Cbm and Valor; the last test shows Cbm alone is
        ' refused.
        Grilla(frm).Rows(0).Cells(6).Value = "1000"
        Assert.Equal({"Se generaron los remitos"}, Mensajes(Manejador(frm, "cmdGenerar_Click")))
        Dim r As Remito = New pRemito().obtenerRemitoPorId("251", False)
        Assert.Equal({"ALMACENAJE", "Beta", "8", "1000"}, {r.Tipo, r.Sres, r.Cbm, r.Valor})
        Dim costos As List(Of CostoRemito) = New pCostoRemito().obtenerCostosPorRemito(r)
        ' The new note carries a single cost line, code 501 for 12.
        Assert.Equal({"501", "12"}, {costos.Single().CodigoCosto, costos.Single().MontoReal})
        frm.Close()
    End Sub

    <Fact>
    Sub CanonUsaElCosto625YExigeValorYMes()
        Reiniciar()
        NuevoRemito("CANON", "Vieja", "40")
        NuevoCliente("Acme", False, True)
        NuevoCliente("Beta", True, False)
        Dim frm As New frmIngresoMasivoCanon
        frm.Show()
        Assert.Equal({"Acme"}, Columna(frm, 0))
        ' Only canon client Acme is listed, numbered 41 after CANON 40.
        Assert.Equal({"41"}, Columna(frm, 4))
        Dim generar = Manejador(frm, "cmdGenerar_Click")
        Assert.Equal({"Hay campos obligatorios sin completar"}, Mensajes(generar))
        ' Without the month in cell 3 nothing is saved, and the one remito row is still Vieja's.
        Assert.Equal(1L, Ejecutar("select count(*) from remito"))

        Grilla(frm).Rows(0).Cells(3).Value = "MARZO"
        Mensajes(generar)
        Dim r As Remito = New pRemito().obtenerRemitoPorId("41", False)
        Assert.Equal({"CANON", "Acme", "300", "MARZO"}, {r.Tipo, r.Sres, r.Valor, r.Mes})
        Dim costos As List(Of CostoRemito) = New pCostoRemito().obtenerCostosPorRemito(r)
        Dim costo As CostoRemito = costos.Single()
        ' Note 41 takes value 300 and a single line of cost 625, the cost Reiniciar keeps, for the
        ' same 300.
        Assert.Equal({"625", "300"}, {costo.CodigoCosto, costo.MontoReal})
        frm.Close()
    End Sub

    <Fact>
    Sub AlmacenajeNoGeneraConUnCampoObligatorioVacio()
        Reiniciar()
        NuevoCliente("Acme", True, False)
        Dim frm As New frmIngresoMasivoAlmacenaje
        frm.Show()
        Grilla(frm).Rows(0).Cells(5).Value = "8"
        ' A row with Cbm but no Valor is refused, and no remito row is written.
        Assert.Equal({"Hay campos obligatorios sin completar"}, Mensajes(Manejador(frm, "cmdGenerar_Click")))
        Assert.Equal(0L, Ejecutar("select count(*) from remito"))
        frm.Close()
    End Sub

End Class
