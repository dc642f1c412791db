' Application-wide shared state: passwords, a Jet connection-string prefix, the logger, one shared
' connection, and the session's admin-verified flag.
Imports System.Data.OleDb
Module GlobalVariables
    Public g_SystemPassword As String = "<SYSTEM_PASSWORD>"
    Public g_DBPassword_Old As String = "<OLD_DATABASE_PASSWORD>"
    Public g_DBPassword As String = "<DATABASE_PASSWORD>"
    Public g_cns As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Public g_Logger As New Logger
    Public g_OleDbConn As New OleDbConnection
    Public g_IsAdminPasswordVerified As Boolean = False
End Module
