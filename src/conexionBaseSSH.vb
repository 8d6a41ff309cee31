' Opens an SSH session to the host in VariablesGlobales.ipServidorRemoto, authenticates with the
' PuTTY-format key in VariablesGlobales.ppk, and then either forwards local port 3306 to the
' remote database or runs one remote command and returns its text output. The class-level success
' flag first holds the library unlock result and is then overwritten by every step. conexionSSH
' and obtenerCadenaConexionBD both test it before doing anything. The tunnel field is shared by
' conexionSSH and cerrarConexionSSH, so a tunnel can only be closed through the instance that
' opened it.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports Chilkat

Public Class conexionBaseSSH


    Dim chilkatGlob As New Chilkat.Global()
    ''' <summary>
    ''' The unlock runs when the instance is created. A failed step later also leaves success False,
    ''' so a later call on the same instance stops at its first check.
    ''' </summary>
    Dim success As Boolean = chilkatGlob.UnlockBundle("YOUR_CHILKAT_UNLOCK_CODE")

    Dim tunnel As New Chilkat.SshTunnel

    'ESTO ES PARA PRODUCCION
    Public Function conectarBase()

        ' Builds an unopened connection from the global connection string. The caller is
        ' responsible for opening it.
        Dim conn As New MySql.Data.MySqlClient.MySqlConnection
        Dim servidor As String

        servidor = VariablesGlobales.servidor

        conn.ConnectionString = servidor

        Return conn

    End Function

    'ESTO ES PARA PRODUCCION
    Public Function conexionSSH()

        ' On each failure path the error text goes to the console and the function reaches End
        ' Function without a Return, so it yields Nothing.
        If success = False Then
            Console.WriteLine(chilkatGlob.LastErrorText)

        Else
            Dim ipServidorRemoto As String = VariablesGlobales.ipServidorRemoto
            Dim port As Integer = 22
            success = tunnel.Connect(ipServidorRemoto, port)
            If success = False Then
                Console.WriteLine(tunnel.LastErrorText)

            Else
                Dim key As New Chilkat.SshKey()

                Dim ppk As String = VariablesGlobales.ppk

                key.FromPuttyPrivateKey(ppk)


                success = tunnel.AuthenticatePk("ubuntu", key)

                If success = False Then
                    Console.WriteLine(tunnel.LastErrorText)

                Else
                    ' Connections accepted on local port 3306 are carried through the SSH session
                    ' to port 3306 on the remote host's loopback interface.
                    tunnel.DestPort = 3306
                    tunnel.DestHostname = "127.0.0.1"
                    Dim acceptablePort As Integer = 3306
                    success = tunnel.BeginAccepting(acceptablePort)
                    If success Then
                        ' Returns only after the listener is running, so the connection can be
                        ' opened through the tunnel.
                        Return conectarBase()
                    Else
                        Console.WriteLine(tunnel.LastErrorText)
                    End If
                End If
            End If
        End If
    End Function

    Public Function obtenerCadenaConexionBD()
        ' Uses a separate Ssh object rather than the tunnel. Its session stays local to this call.
        Dim sshConn As New Chilkat.Ssh
        If success = False Then
            Console.WriteLine(chilkatGlob.LastErrorText)


        Else
            Dim ipServidorRemoto As String = VariablesGlobales.ipServidorRemoto
            Dim port As Integer = 22
            success = sshConn.Connect(ipServidorRemoto, port)
            If success = False Then
                Console.WriteLine(sshConn.LastErrorText)

            Else
                Dim key As New Chilkat.SshKey()

                Dim ppk As String = VariablesGlobales.ppk

                key.FromPuttyPrivateKey(ppk)


                success = sshConn.AuthenticatePk("ubuntu", key)

                If success = False Then
                    Console.WriteLine(sshConn.LastErrorText)

                Else
                    Dim channelNum As Integer = sshConn.OpenSessionChannel()

                    ' Success is judged by LastMethodSuccess, not by the returned flag.
                    success = sshConn.SendReqExec(channelNum, "cat Nxl0xP0N/wXusrUK9.txt")
                    If (sshConn.LastMethodSuccess <> True) Then
                        Console.WriteLine(sshConn.LastErrorText)

                    Else
                        ' The order matters: send EOF, close the channel, then read until the
                        ' server closes it, so the full output is buffered before it is read.
                        success = sshConn.ChannelSendEof(channelNum)
                        If success = False Then
                            Console.WriteLine(sshConn.LastErrorText)

                        Else
                            success = sshConn.ChannelSendClose(channelNum)
                            If success = False Then
                                Console.WriteLine(sshConn.LastErrorText)

                            Else
                                success = sshConn.ChannelReceiveToClose(channelNum)
                                If success = False Then
                                    Console.WriteLine(sshConn.LastErrorText)

                                Else
                                    ' Decodes the buffered channel output with the ANSI charset
                                    ' and returns it as the function result.
                                    Dim cadenaConexionBD As String = sshConn.GetReceivedText(channelNum, "ansi")

                                    If (sshConn.LastMethodSuccess <> True) Then
                                        Console.WriteLine(sshConn.LastErrorText)

                                    Else
                                        Return cadenaConexionBD

                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            End If
        End If
    End Function

    Public Sub cerrarConexionSSH()
        Dim closeExistingConns As Boolean = True
        ' Passing True also drops client connections already being forwarded. The listener is
        ' stopped before the tunnel itself is closed.
        success = tunnel.StopAccepting(closeExistingConns)

        If success = False Then
            Console.WriteLine(tunnel.LastErrorText)

        Else
            success = tunnel.CloseTunnel(closeExistingConns)
            If success = False Then
                Console.WriteLine(tunnel.LastErrorText)

            Else

            End If
        End If
    End Sub


End Class
