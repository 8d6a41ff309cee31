Imports MySql.Data.MySqlClient

Public Module VariablesGlobales
    ''' <summary>
    ''' Starts unopened, so pConexion.ConectarBase finds it Closed and builds the real connection.
    ''' </summary>
    Public connGlobal As MySqlConnection = New MySqlConnection
    Public ipServidorRemoto, ambiente, remotoLocal, servidor, dirNotificacionNuevoRemito As String
    Public ppk As String = "YOUR_PUTTY_PRIVATE_KEY"
    Public esModificacion As Boolean
    Public diNotificacionAdjuntoCosto As String

    'MODIFICACION SE UTILIZA PARA CUANTDO SE AGREGA UN COSTO SIN REMITO. 

End Module
