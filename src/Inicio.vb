Imports System.Configuration

''' <summary>
''' The program's start: settings, connection, expiry check, then the main window.
''' </summary>
Module Inicio

    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        servidor = ConfigurationManager.AppSettings("servidor")
        remotoLocal = ConfigurationManager.AppSettings("remotoLocal")
        ipServidorRemoto = ConfigurationManager.AppSettings("ipServidorRemoto")
        ' Only the exact text REMOTO swaps the servidor setting for the connection string that
        ' conexionBaseSSH builds; any other value keeps the setting as read.
        If remotoLocal = "REMOTO" Then
            servidor = New conexionBaseSSH().obtenerCadenaConexionBD()
        End If

        Dim cn As New pConexion
        cn.ConectarBase()
        ' An expired program stops here with End, so Application.Run is never reached and no
        ' window opens.
        If cn.expiracion(New Utilidades().formatearFechas(Date.Today)) Then
            MessageBox.Show("El programa ha expirado", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End
        End If

        Application.Run(New frmPrincipal)
    End Sub

End Module
