' Keeps the shared global connection open, choosing a local connection or one through an SSH
' tunnel according to remotoLocal. It then runs a probe query to confirm the connection works.
' ConectarLocal and ConectarRemoto only build the connection, and ConectarBase opens it.
' expiracion reuses the same command object to check for expiry rows.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data


Public Class pConexion
    Dim conn As New MySqlConnection
    Dim command As New MySqlCommand
    Dim da As New MySqlDataAdapter
    Dim dataset As New DataSet
    Dim myConnectionString As String

    Public Sub ConectarBase()

        ' A new connection is built only when the global exists and is closed. An open connection
        ' is reused as is.
        If Not connGlobal Is Nothing Then
            If (connGlobal.State = ConnectionState.Closed) Then
                Try

                    ' Any value other than "LOCAL", including an empty one, takes the remote path.
                    If remotoLocal = "LOCAL" Then
                        conn = ConectarLocal()
                    Else
                        conn = ConectarRemoto()
                    End If
                    connGlobal = conn
                    ' If ConectarRemoto returned Nothing, this throws, and the error is reported
                    ' by the Catch below.
                    connGlobal.Open()
                Catch ex As Exception
                    MsgBox("Error: No se pudo conectar con la Base. " & ex.Message)
                End Try
            End If
        End If

        ' Probe query. Any failure here is reported as an inactivity timeout, and End terminates
        ' the whole application.
        Try

            command.Connection = connGlobal
            command.CommandText = "select * from cliente"
            da.SelectCommand = command
            da.Fill(dataset, "cliente")
        Catch ex As Exception
            MessageBox.Show("Error - Por razones de seguridad y debido a un largo tiempo de inactividad, se ha cerrado la conexión, por favor abra nuevamente el programa", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End
        End Try


    End Sub

    ''' <summary>
    ''' Reuses this instance's conn field and only sets its connection string. It does not open the
    ''' connection.
    ''' </summary>
    Public Function ConectarLocal()

        remotoLocal = "LOCAL"

        myConnectionString = VariablesGlobales.servidor
        conn.ConnectionString = myConnectionString

        ConectarLocal = conn
    End Function

    Public Function ConectarRemoto()
        remotoLocal = "REMOTO"

        ' A new SSH object is created on each call, and the tunnel stays owned by that object.
        Dim conBSSH As New conexionBaseSSH

        conn = conBSSH.conexionSSH()

        ConectarRemoto = conn
    End Function

    Public Function expiracion(ByVal fechaHoy As String)
        Dim sentencia As String
        Try

            Dim dataAdapter As MySqlDataAdapter = New MySqlDataAdapter
            Dim datos As New DataSet

            command.Connection = connGlobal
            command.CommandText = "Select * from expiracion where fecha_expiracion<=@fechaHoy"
            ' Clearing is needed because the command object is shared across calls and would
            ' otherwise accumulate duplicate @fechaHoy parameters.
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@fechaHoy", fechaHoy)
            dataAdapter.SelectCommand = command
            dataAdapter.Fill(datos, "resultado")
            ' Returns True when at least one row has a fecha_expiracion on or before fechaHoy. Any
            ' error ends the application.
            If datos.Tables("resultado").Rows.Count > 0 Then
                expiracion = True
            Else
                expiracion = False

            End If
        Catch ex As Exception
            MsgBox("Error: No se pudo conectar con la Base. " & ex.Message)
            End
        End Try
    End Function


End Class
