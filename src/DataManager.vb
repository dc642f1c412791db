' Builds Jet OLE DB connections to Access database files and runs table reads, deletes and free
' SQL statements over them. It also reads the first sheet of an Excel workbook. Most connection
' builders only set a connection string on a long-lived field and return that same object
' unopened. DBConnection instead configures and opens the shared g_OleDbConn. The table methods
' accept any of these connections, open it when it is closed, and differ in whether they close it
' afterwards. Most methods log a failure through g_Logger before rethrowing it, while DBConnection
' only rethrows.
Option Explicit On
Option Strict On
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Imports System.Windows.Forms

Public Class DataManager
    Dim ProviderString As String = "Provider=Microsoft.Jet.OLEDB.4.0"
    Dim Connection As OleDbConnection = New OleDbConnection
    Private _MasterConnection As New OleDbConnection
    Private _AbstractConnection As New OleDbConnection
    ''' <summary>
    ''' The setter swaps the object that MasterDBConnection writes its connection string into, so a
    ''' connection assigned here is the one that call reconfigures and returns.
    ''' </summary>
    Property MasterConnection() As OleDbConnection
        Get
            Return _MasterConnection
        End Get
        Set(ByVal value As OleDbConnection)
            _MasterConnection = value
        End Set
    End Property
    ''' <summary>
    ''' The object assigned here is the one both AbstractDBConnection and CustomDBConnection
    ''' reconfigure and return.
    ''' </summary>
    Property AbstractConnection() As OleDbConnection
        Get
            Return _AbstractConnection
        End Get
        Set(ByVal value As OleDbConnection)
            _AbstractConnection = value
        End Set
    End Property
    Public Function DBConnection(ByVal DatabaseName As String) As OleDbConnection
        Try
            ' Setting ConnectionString and calling Open both need g_OleDbConn to be closed, so a
            ' second call fails until the caller closes the connection.
            g_OleDbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatabaseName & "; Jet OLEDB:Database Password=" & g_DBPassword & ";"
            g_OleDbConn.Open()

            Return g_OleDbConn

        Catch ex As Exception
            Throw ex

        End Try
    End Function
    Public Function MasterDBConnection(ByVal DBLocation As String) As OleDbConnection
        Dim sbConnString As New System.Text.StringBuilder()
        Try
            ' The workgroup file is expected beside the database: for DBLocation
            ' "C:\Data\Master.mdb" the system database becomes "C:\Data\AbstractPlus.mdw".
            Dim ConfigFilePath As String = Path.GetDirectoryName(DBLocation.Trim())
            sbConnString.Append("Provider=Microsoft.Jet.OLEDB.4.0;")
            sbConnString.Append("Data Source=" & DBLocation & ";")

            sbConnString.Append("User ID=AbstractPlus;")
            sbConnString.Append("Password=" & g_DBPassword & ";")
            sbConnString.Append("Mode=Share Deny None;")
            sbConnString.Append("Jet OLEDB:System database=" & ConfigFilePath & "\AbstractPlus.mdw;")
            sbConnString.Append("OLE DB Services = -4;")

            ' Only the string is set here; the connection is returned closed and is opened by
            ' whichever table method first receives it. If a table method left it open, this
            ' assignment throws, so it must be closed first.
            _MasterConnection.ConnectionString = sbConnString.ToString()
            Return _MasterConnection
        Catch ex As Exception
            g_Logger.Write("Problem occurred  in OpenMasterDBConnection" & vbNewLine & ex.Message, True)
            Throw ex
        Finally

        End Try


    End Function
    ''' <summary>
    ''' Builds the same string as MasterDBConnection plus the database password key, for files
    ''' protected both by workgroup security and by a database password.
    ''' </summary>
    Public Function AbstractDBConnection(ByVal DBLocation As String) As OleDbConnection
        Dim sbConnString As New System.Text.StringBuilder()
        Try
            Dim ConfigFilePath As String = Path.GetDirectoryName(DBLocation.Trim())
            sbConnString.Append("Provider=Microsoft.Jet.OLEDB.4.0;")
            sbConnString.Append("Data Source=" & DBLocation & ";")

            sbConnString.Append("User ID=AbstractPlus;")
            sbConnString.Append("Password=" & g_DBPassword & ";")
            sbConnString.Append("Mode=Share Deny None;")
            sbConnString.Append("Jet OLEDB:System database=" & ConfigFilePath & "\AbstractPlus.mdw;")
            sbConnString.Append("OLE DB Services = -4;")
            sbConnString.Append("Jet OLEDB:Database Password=" & g_DBPassword & ";")
            _AbstractConnection.ConnectionString = sbConnString.ToString()
            Return _AbstractConnection
        Catch ex As Exception
            g_Logger.Write("Problem occurred  in OpenAbstractDBConnection " & vbNewLine & ex.Message, True)
            Throw ex
        Finally

        End Try


    End Function

    Public Function CustomDBConnection(ByVal DBLocation As String) As OleDbConnection
        Dim sbConnString As New System.Text.StringBuilder()
        Try
            Dim ConfigFilePath As String = Path.GetDirectoryName(DBLocation.Trim())
            sbConnString.Append("Provider=Microsoft.Jet.OLEDB.4.0;")
            sbConnString.Append("Data Source=" & DBLocation & ";")

            sbConnString.Append("User ID=AbstractPlus;")
            sbConnString.Append("Password=" & g_DBPassword & ";")
            sbConnString.Append("Mode=Share Deny None;")
            sbConnString.Append("Jet OLEDB:System database=" & ConfigFilePath & "\AbstractPlus.mdw;")
            sbConnString.Append("OLE DB Services = -4;")
            sbConnString.Append("Jet OLEDB:Database Password=" & g_DBPassword & ";")
            ' Writes into the same _AbstractConnection as AbstractDBConnection with an identical
            ' string, so both calls hand back one shared object and each replaces the string the
            ' other set.
            _AbstractConnection.ConnectionString = sbConnString.ToString()
            Return _AbstractConnection
        Catch ex As Exception
            g_Logger.Write("Problem occurred  in OpenAbstractDBConnection " & vbNewLine & ex.Message, True)
            Throw ex
        Finally

        End Try


    End Function

    Public Function GetDataFromTable(ByVal conn As OleDbConnection, ByVal TableName As String) As DataTable

        Dim dsTemp As New DataSet
        Dim dt As DataTable
        Try
            If (conn.State = ConnectionState.Closed) Then
                conn.Open()
            End If
            '----------------------------------------
            Dim Sql As String = "SELECT * FROM " & TableName
            Dim da As New OleDbDataAdapter(Sql, conn)
            dsTemp.Reset()
            ' Fill names the result table after TableName, so dsTemp.Tables(0) below is that
            ' table.
            da.Fill(dsTemp, TableName)
            Dim dt1 As DataTable
            ' Gives every table in the set the columns of every other table, matching by name and
            ' copying the data type, so all tables end with one shared column list.
            For Each dt1 In dsTemp.Tables
                For Each dt In dsTemp.Tables
                    For Each c As DataColumn In dt.Columns
                        If dt1.Columns(c.ColumnName) Is Nothing Then
                            dt1.Columns.Add(New DataColumn(c.ColumnName, c.DataType))
                        End If

                    Next
                Next
            Next
            ' The connection is left open for the caller to reuse.
            Return dsTemp.Tables(0)
        Catch ex As Exception
            g_Logger.Write("Problem found in GetDataFromTable" & vbNewLine & ex.Message, True)
            Throw ex
        End Try

    End Function
    Public Function DeleteEntireDataFromTable(ByVal conn As OleDbConnection, ByVal TableName As String) As Boolean

        Dim my_Command As New OleDbCommand
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            '----------------------------------------
            my_Command.Connection = conn
            ' Removes all rows. The method returns True on success and throws otherwise, so it
            ' never returns False.
            my_Command.CommandText = "DELETE FROM " & TableName.Trim()
            my_Command.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            g_Logger.Write("Problem found in TruncateDataFromTable" & vbNewLine & ex.Message, True)
            Throw ex
        Finally
            my_Command.Dispose()
            ' Closes the caller's connection even on success, unlike the other table methods; the
            ' next method that receives it reopens it.
            conn.Close()
        End Try

    End Function
    Public Function InsertingDataIntoTable(ByVal conn As OleDbConnection, ByVal SQLString As String) As Boolean
        Dim my_Command As New OleDbCommand
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            '----------------------------------------
            my_Command.Connection = conn
            ' Runs any statement text, not only inserts, and leaves the connection open
            ' afterwards.
            my_Command.CommandText = SQLString.Trim()
            my_Command.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            g_Logger.Write("Problem found in TruncateDataFromTable" & vbNewLine & ex.Message, True)
            Throw ex
        Finally
            my_Command.Dispose()
        End Try

    End Function


    Public Function GettingDataFromExcelFile(ByVal FileNameWithPath As String) As DataTable
        Dim myConnection As OleDbConnection = New OleDbConnection()
        Dim da As OleDbDataAdapter
        Dim ds As System.Data.DataSet
        Try
            ' HDR=Yes makes the first sheet row supply the column names instead of being read as
            ' data.
            myConnection = New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;  Data Source=" & FileNameWithPath.Trim() & "; Extended Properties=" & ControlChars.Quote & "Excel 8.0;HDR=Yes;" & ControlChars.Quote & ";")

            ' Only the worksheet named Sheet1 is read; any other sheet is ignored.
            da = New OleDbDataAdapter("select * from [Sheet1$]", myConnection)
            ' Maps the adapter's default table name "Table", so the returned DataTable is named
            ' TestTable.
            da.TableMappings.Add("Table", "TestTable")
            ds = New DataSet()
            ' Fill opens the closed connection itself and closes it again when done; the Finally
            ' block also closes it when a failure occurs.
            da.Fill(ds)
            Return ds.Tables(0)
        Catch ex As Exception
            g_Logger.Write("Problem found in GettingDataFromExcelFile" & vbNewLine & ex.Message, True)
            Throw ex
        Finally
            myConnection.Close()
        End Try
    End Function
End Class
