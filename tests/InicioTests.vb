''' <summary>
''' Checks pConexion.expiracion against today's formatted date: False while the expiracion table is
''' empty, True once it holds yesterday.
''' </summary>
Public Class InicioTests

    <Fact>
    Sub LaConexionYLaExpiracionSiguenLaFecha()
        Reiniciar()
        Dim hoy As String = New Utilidades().formatearFechas(Date.Today)
        Assert.False(New pConexion().expiracion(hoy))
        Ejecutar("insert into expiracion values (@p0)", Date.Today.AddDays(-1))
        Assert.True(New pConexion().expiracion(hoy))
    End Sub

End Class
