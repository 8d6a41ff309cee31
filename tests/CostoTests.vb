Public Class CostoTests

    <Fact>
    Sub LosMontosSeAlineanConLosCostosYConLosGrupos()
        Reiniciar()
        Dim local As Integer = NuevoCosto("101", "FLETE LOCAL", 3)
        Dim almacenaje As Integer = NuevoCosto("501", "ALMACENAJE GENERAL", 2)
        Dim interior As Integer = NuevoCosto("102", "FLETE INTERIOR", 3)
        NuevoCostoRemito(7, interior, "5")
        NuevoCostoRemito(7, local, "10")
        NuevoCostoRemito(7, local, "")
        NuevoCostoRemito(8, almacenaje, "99")
        Dim p As New pCosto
        Assert.Equal({"625", "101", "501", "102"}, p.obtenerCostos().Select(Function(c) c.Codigo).ToArray())
        Assert.Equal({0.0, 10.0, 0.0, 5.0}, p.obtenerMontoCostosPorRemito(7).ToArray())
        Assert.Equal({"CANON", "ALMACENAJE GENERAL", "FLETE INTERIOR"}, p.obtenerCostosAgrupados().Select(Function(c) c.Descripcion).ToArray())
        Assert.Equal({0.0, 0.0, 15.0}, p.obtenerMontoCostosPorRemitoAgrupados(7).ToArray())
        Assert.Equal({"101", "102"}, p.obtenerCostosPorNombre("FLETE").Select(Function(c) c.Codigo).ToArray())
        Assert.Equal(almacenaje, p.obtenerCostosPorCodigo("501").Id)
        Assert.Equal(0, p.obtenerCostosPorCodigo("999").Id)
    End Sub

End Class
