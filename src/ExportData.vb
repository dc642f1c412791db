''' <summary>
''' Exports either the DoctorQuery or the HospCodes table from a user-chosen Access database into a
''' CSV file. Browse puts the database path into txtDatabaseLocation, and ExportToFile later reads
''' that path. Each export button first runs a maintenance-password check that passes only once per
''' session, then calls ExportToFile. ExportToFile confirms with the user, asks for a save location,
''' reads the table through DataManager and hands the rows to Export. Failures are written to the
''' global logger.
''' </summary>
Public Class ExportData
    Private DataManager As New DataManager
    Private _getDataFromTable As DataTable

    ''' <summary>
    ''' Builds the shared global connection string from whatever path the textbox holds when the
    ''' form loads. A path picked later with Browse does not change it, because exports open their
    ''' own connection through DataManager.
    ''' </summary>
    Private Sub ExportData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        g_OleDbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _
                                                txtDatabaseLocation.Text.Trim() & _
                                                "; Jet OLEDB:Database Password=" & _
                                                g_DBPassword & ";"

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim OpenFile As New OpenFileDialog

        Try
            OpenFile.InitialDirectory = "C:\RegPlus\AbstractPlus\MDBS\"
            OpenFile.Filter = "Microsoft Access (*.mdb)|*.mdb|All files (*.*)|*.*"
            OpenFile.FilterIndex = 1
            OpenFile.RestoreDirectory = True
            ' Only an OK result copies the chosen path into the textbox, so cancelling keeps the
            ' previous database location.
            If OpenFile.ShowDialog() = DialogResult.OK Then
                Try
                    txtDatabaseLocation.Text = OpenFile.FileName
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Locating Custom.mdb file", MessageBoxButtons.OK)
                End Try
            End If
        Catch ex As Exception
            g_Logger.Write(ex.Message, False)
        End Try

    End Sub

    Private Sub btnExportDocQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportDocQuery.Click
        Try
            ' The flag lives in a module and is shared with the facilities button, so one correct
            ' entry skips the prompt for both exports for the rest of the session.
            If g_IsAdminPasswordVerified = False Then
                Dim AdminPassword As String = InputBox("Enter the Abstract Plus Maintenance Tool password:")
                ' A match falls through to set the flag, and any other input shows the message and
                ' exits without exporting.
                If AdminPassword = g_SystemPassword Then
                Else
                    MessageBox.Show("Wrong Password", "Resetting users' account", MessageBoxButtons.OK)
                    Exit Sub
                End If
                g_IsAdminPasswordVerified = True
            End If
            ExportToFile("DoctorQuery")
        Catch ex As Exception
            g_Logger.Write(ex.Message, False)
            MessageBox.Show("Exporting Failed " & vbCrLf & ex.Message, "Exporting Data from  DoctorQuery into CSV File", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub btnExportFacilitiesData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportFacilitiesData.Click
        Try
            If g_IsAdminPasswordVerified = False Then
                Dim AdminPassword As String = InputBox("Enter the Abstract Plus Maintenance Tool password:")
                If AdminPassword = g_SystemPassword Then
                Else
                    MessageBox.Show("Wrong Password", "Resetting users' account", MessageBoxButtons.OK)
                    Exit Sub
                End If
                g_IsAdminPasswordVerified = True
            End If
            ExportToFile("HospCodes")
        Catch ex As Exception
            g_Logger.Write(ex.Message, False)
            MessageBox.Show("Exporting Failed " & vbCrLf & ex.Message, "Exporting Data from  HospCode into CSV File", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the table has rows and ExportToCSVFile reports success. It returns
    ''' False on a declined prompt, a cancelled save dialog, an empty table or a reported failure.
    ''' Other exceptions are logged and rethrown to the click handler.
    ''' </summary>
    Private Function ExportToFile(ByVal TableName As String) As Boolean
        ' Created with New so the Finally block can read State even when an early return happens
        ' before DBConnection assigns it.
        Dim oConn As New OleDb.OleDbConnection
        Dim oDT As DataTable
        Dim resp As DialogResult
        Dim objExport As New Export
        Dim ReportFilePath As String = String.Empty

        ' Disables the button that started this export so it cannot be pressed again mid-run.
        ' Finally re-enables it on every exit path, including early returns.
        If TableName.Trim() = "DoctorQuery" Then
            btnExportDocQuery.Enabled = False
        Else
            btnExportFacilitiesData.Enabled = False
        End If

        Try
            resp = MessageBox.Show("System is trying to export all " & TableName & " data into CSV File." & vbCrLf & vbCrLf & "This Process may take several minutes." & vbCrLf & vbCrLf & "Would you like to proceed?", "Exporting " & TableName & " Data as CSV file", MessageBoxButtons.YesNo)
            If resp <> Windows.Forms.DialogResult.Yes Then
                Return False
            End If
            Dim strMinute As String
            ' Takes four digits of the tick count as a suffix. With current 18-digit tick values
            ' these are the last four, so ticks 638400000000001234 give "_1234" and the default
            ' name DoctorQuery_1234.csv.
            strMinute = "_" & (Date.Now.Ticks.ToString).Substring(14, 4)

            With SaveFileDialog
                .CheckPathExists = True
                .InitialDirectory = "C:\RegPlus\AbstractPlus\Exports"
                .FileName = TableName & strMinute & ".csv"
                .Filter = "CSV Files (*.csv)|*.csv|All files (*.*)|*.*"
                .FilterIndex = 1
                .RestoreDirectory = True
                .AutoUpgradeEnabled = False
            End With
            If (SaveFileDialog.ShowDialog() = DialogResult.OK) Then
                ReportFilePath = SaveFileDialog.FileName
            Else
                Return False
            End If

            objExport.ExportFilePath = ReportFilePath
            oConn = DataManager.DBConnection(txtDatabaseLocation.Text.Trim())
            ' DBConnection may return an already open connection, so Open is called only when it
            ' is closed.
            If oConn.State = ConnectionState.Closed Then
                oConn.Open()
            End If
            oDT = DataManager.GetDataFromTable(oConn, TableName)
            ' With no rows, ExportToCSVFile is never called, so nothing is written to the chosen
            ' path.
            If oDT.Rows.Count = 0 Then
                MessageBox.Show("No Data found to export", "Exporting Data from " & TableName & " into Excel", MessageBoxButtons.OK)
                Return False
            Else
                If objExport.ExportToCSVFile(oDT) Then
                    MessageBox.Show("Data exported Succesfully from " & TableName & " into CSV File" & vbCrLf & vbCrLf & ReportFilePath, "Exporting to Excel", MessageBoxButtons.OK)
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            g_Logger.Write("Failed Data from " & TableName & " to Excel" & vbCrLf & ex.Message, True)
            Throw ex
        Finally
            oDT = Nothing
            If oConn.State = ConnectionState.Open Then
                oConn.Close()
            End If
            If TableName.Trim() = "DoctorQuery" Then
                btnExportDocQuery.Enabled = True
            Else
                btnExportFacilitiesData.Enabled = True
            End If
        End Try
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
