' Holds shared connection state and folder paths for a MySQL database and an Access file, plus the
' routines that set them up. MisParametros fills the MySQL builder and QConex, and ConectarMy
' later copies QConex into the builder and opens the shared CxEvnevia connection. SuRuta needs
' MiUbi set first; it finds Evnevia.mdb and creates the Temp and Plantillas folders.
' ConectarAccess then reopens the shared CxACCESS connection through TomaConexDB. Errors are shown
' in a message box, not thrown, so callers see failure only through a False result or an unchanged
' Resul.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Module MConexiones

    Friend NombreApp, MiExe, MiUbi, MiUnidad, VersionActiva As String
    Friend CarpetaSys, CarpetaCliente, CarpetaBasesAccess, CarpetaPlantillas, CarpetaPlantiLocales As String

    Friend GDataTable As DataTable
    Friend GDataSet, GDataSet2, rDataSet As DataSet
    Friend GDataAdapter As MySqlDataAdapter

    Friend ListaDataTable As DataTable
    Friend ListaDataSet As DataSet
    Friend ListaDataAdapter As MySqlDataAdapter

    Friend mStrConn As New MySqlConnectionStringBuilder
    Friend CxEvnevia As New MySqlConnection
    Friend VCxACCESS, VCxEvnevia As String
    Friend RutaACCESS, RutaEvnevia As String
    Friend CxACCESS As OleDbConnection
    Friend CxEvneviaACC As OleDbConnection
    Friend dbDataTable As DataTable
    Friend dbDataSet As DataSet
    Friend dbDataAdapter As OleDbDataAdapter
    Friend dbBuilder As OleDbCommandBuilder
    Friend dbFila As DataRow
    Friend dbColum As DataColumn
    Friend EstoyEn, CarpetaAccess, DirSalidas, QConex, BaseBus, CarpetaVersiones As String
    Friend Resul, miXBase, Vcx As String
    Friend Ruta
    Friend CarpetaBase, RutaTxT, RutaExc As String
    Friend datatbl As New DataTable

    Friend Sub MisParametros()

        mStrConn.Server = My.Settings.ServidorDB
        mStrConn.Database = "presen"
        QConex = "presen"
        mStrConn.UserID = "usuario_app"
        mStrConn.Password = "YOUR_DB_PASSWORD"
        ' The timeout is in seconds, so 3000 lets a command run for fifty minutes.
        mStrConn.DefaultCommandTimeout = 3000
        ' Together these let rows with zero dates load without an exception; such values come back
        ' as DateTime.MinValue.
        mStrConn.AllowZeroDateTime = True
        mStrConn.ConvertZeroDateTime = True


    End Sub
    Friend Function SuRuta() As Boolean
        SuRuta = False
        Try
            ' Both paths are cleared first so a missing file leaves them empty instead of holding
            ' a value from an earlier call. MiUbi is joined without a separator, so it must end
            ' with a backslash.
            Ruta = "" : RutaExc = ""
            If System.IO.File.Exists("" & MiUbi & "Evnevia.mdb") = True Then Ruta = "" & MiUbi & "Evnevia.mdb"


            If System.IO.Directory.Exists("" & MiUbi & "Temp\") = False Then
                System.IO.Directory.CreateDirectory("" & MiUbi & "Temp\")
            End If
            If System.IO.Directory.Exists("" & MiUbi & "Plantillas\") = False Then
                System.IO.Directory.CreateDirectory("" & MiUbi & "Plantillas\")
            End If

            RutaExc = "" & MiUbi & "Plantillas\"


            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    Friend Function ConectarAccess(ByVal xBase As String) As Boolean
        ConectarAccess = False
        Try
            If CxACCESS Is Nothing Then CxACCESS = New OleDbConnection
            ' The connection must be closed before its ConnectionString can be replaced.
            If CxACCESS.State.ToString = "Open" Then CxACCESS.Close()

            ' This sets CxACCESS.ConnectionString itself. Any name other than "Evnevia" leaves the
            ' previous string in place.
            VCxACCESS = TomaConexDB(xBase)
            CxACCESS.Open()
            ConectarAccess = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Friend Function TomaConexDB(ByVal xBase) As String

        TomaConexDB = ""
        Try

            Select Case xBase
                Case "Evnevia"
                    ' Ruta comes from SuRuta, so SuRuta must run first. Ruta is empty when
                    ' Evnevia.mdb was not found.
                    CxACCESS.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Ruta & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_ACCESS_PASSWORD"
            End Select


            ' Returns the string the connection now holds, including one kept from an earlier
            ' call.
            TomaConexDB = CxACCESS.ConnectionString

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    Friend Sub ConectarMy()
        Try
            ' Close on a connection that is already closed does nothing, so this also works on the
            ' first call.
            CxEvnevia.Close()
            mStrConn.Database = QConex
            CxEvnevia.ConnectionString = mStrConn.ConnectionString
            CxEvnevia.Open()
            ' Resul is set only on success; after a failure it keeps whatever value it had before.
            Resul = "OK"
        Catch ex As Exception
            MGral.Menbox(ex.Message)
        End Try

    End Sub

End Module
