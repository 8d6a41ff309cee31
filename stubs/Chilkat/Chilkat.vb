' Stand-in for the licensed Chilkat SSH library (not served by any registry here). It holds only
' the members conexionBaseSSH calls. Its licence stays in force: UnlockBundle always answers
' False, and every other call fails as a locked library does, with LastErrorText saying so.
Namespace Chilkat

    Public Class [Global]
        Public ReadOnly Property LastErrorText As String = Bloqueo.Texto

        ''' <summary>
        ''' Chilkat returns True for an accepted unlock code; this stub ignores the code.
        ''' </summary>
        Public Function UnlockBundle(codigo As String) As Boolean
            Return False
        End Function
    End Class

    Public Class SshKey
        Public ReadOnly Property LastErrorText As String = Bloqueo.Texto

        Public Function FromPuttyPrivateKey(clave As String) As Boolean
            Return False
        End Function
    End Class

    Public Class SshTunnel
        Public ReadOnly Property LastErrorText As String = Bloqueo.Texto
        Public Property DestPort As Integer
        Public Property DestHostname As String

        Public Function Connect(host As String, puerto As Integer) As Boolean
            Return False
        End Function

        Public Function AuthenticatePk(usuario As String, clave As SshKey) As Boolean
            Return False
        End Function

        Public Function BeginAccepting(puerto As Integer) As Boolean
            Return False
        End Function

        Public Function StopAccepting(cerrarConexiones As Boolean) As Boolean
            Return False
        End Function

        Public Function CloseTunnel(cerrarConexiones As Boolean) As Boolean
            Return False
        End Function
    End Class

    Public Class Ssh
        Public ReadOnly Property LastErrorText As String = Bloqueo.Texto
        ''' <summary>
        ''' Fixed at False, where Chilkat sets it from the outcome of the latest call.
        ''' </summary>
        Public ReadOnly Property LastMethodSuccess As Boolean = False

        Public Function Connect(host As String, puerto As Integer) As Boolean
            Return False
        End Function

        Public Function AuthenticatePk(usuario As String, clave As SshKey) As Boolean
            Return False
        End Function

        Public Function OpenSessionChannel() As Integer
            Return -1
        End Function

        Public Function SendReqExec(canal As Integer, comando As String) As Boolean
            Return False
        End Function

        Public Function ChannelSendEof(canal As Integer) As Boolean
            Return False
        End Function

        Public Function ChannelSendClose(canal As Integer) As Boolean
            Return False
        End Function

        Public Function ChannelReceiveToClose(canal As Integer) As Boolean
            Return False
        End Function

        Public Function GetReceivedText(canal As Integer, charset As String) As String
            Return Nothing
        End Function
    End Class

    Friend Module Bloqueo
        Public Const Texto As String = "Chilkat stand-in: the library is not unlocked (UnlockBundle refused), so this call failed."
    End Module

End Namespace
