''' <summary>
''' Drives the Export Data window through its two buttons, each exporting one table of a Custom.mdb
''' built by MakeCustom to a CSV file. Each test first sets g_IsAdminPasswordVerified, which is
''' global and outlives a test, to decide whether a click asks for the password. A Dialogs instance
''' is created before the click and disposed after it, and answers the dialogs that open in turn.
''' The tests then check the messages it collected, the log and the CSV files in the folder.
''' </summary>
Public Class ExportDataTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own empty folder and the
    ''' *.csv checks see only that test's files.
    ''' </summary>
    Private ReadOnly _db As New Databases

    ''' <summary>
    ''' Opens Task > Export Data and types the database path.
    ''' </summary>
    Private Shared Function OpenExportData(ByVal database As String) As ExportData
        Dim form As ExportData = OpenFromMenu(Of ExportData)(Function(d) d.ExportToolStripMenuItem)
        form.txtDatabaseLocation.Text = database
        Return form
    End Function

    Private Function MakeCustom(ByVal ParamArray rows() As String) As String
        ' Both tables are always created, so either button finds its table; with no rows given,
        ' they stay empty.
        Return _db.Make("Custom.mdb", {"CREATE TABLE DoctorQuery (Sequence INTEGER, DocId TEXT, Question TEXT)", "CREATE TABLE HospCodes (Code TEXT, Name TEXT)"}.Concat(rows).ToArray())
    End Function

    <Fact>
    Public Sub ExportDoctorsQueryWritesEveryRowWithoutSequence()
        g_IsAdminPasswordVerified = False
        Dim form As ExportData = OpenExportData(MakeCustom("INSERT INTO DoctorQuery VALUES (1, 'D1', 'Why?'), (2, 'D2', 'He asked ""how, then?""')"))
        Dim csv As String = Path.Combine(_db.Folder, "doctors.csv")
        ' The answers go in order to the password box, the Yes/No prompt, the save dialog (which
        ' gets the CSV path) and the closing message.
        Using dialogs As New Dialogs("<SYSTEM_PASSWORD>", "Yes", csv, "OK")
            form.btnExportDocQuery.PerformClick()
            Assert.StartsWith("Data exported Succesfully from DoctorQuery", dialogs.Messages.Last())
        End Using
        ' A field with a comma or a quote is quoted, so it stays one column.
        Assert.Equal({"DocId, Question", "D1, Why?", "D2, ""He asked """"how, then?"""""""}, File.ReadAllLines(csv))
    End Sub

    <Fact>
    Public Sub ExportHospitalCodesAfterOnePasswordForBothButtons()
        g_IsAdminPasswordVerified = False
        Dim form As ExportData = OpenExportData(MakeCustom("INSERT INTO HospCodes VALUES ('H1', 'General')"))
        Dim csv As String = Path.Combine(_db.Folder, "codes.csv")
        ' The password given at the doctors' button, declined there, is not asked again.
        Using dialogs As New Dialogs("<SYSTEM_PASSWORD>", "No")
            form.btnExportDocQuery.PerformClick()
        End Using
        ' If the password were asked again, "Yes" would be typed into its box as the password.
        Using dialogs As New Dialogs("Yes", csv, "OK")
            form.btnExportFacilitiesData.PerformClick()
            Assert.StartsWith("Data exported Succesfully from HospCodes", dialogs.Messages.Last())
        End Using
        Assert.Equal({"Code, Name", "H1, General"}, File.ReadAllLines(csv))
    End Sub

    <Fact>
    Public Sub WrongPasswordWritesNothing()
        g_IsAdminPasswordVerified = False
        Dim form As ExportData = OpenExportData(MakeCustom("INSERT INTO HospCodes VALUES ('H1', 'General')"))
        Using dialogs As New Dialogs("wrong", "OK")
            form.btnExportFacilitiesData.PerformClick()
            ' Exactly one message shows that neither the Yes/No prompt nor any later message box
            ' followed the wrong password.
            Assert.Equal({"Wrong Password"}, dialogs.Messages)
        End Using
        Assert.False(g_IsAdminPasswordVerified)
        Assert.Empty(Directory.GetFiles(_db.Folder, "*.csv"))
    End Sub

    <Fact>
    Public Sub EmptyTableGivesNoDataAndWritesNothing()
        g_IsAdminPasswordVerified = True
        Dim form As ExportData = OpenExportData(MakeCustom())
        Using dialogs As New Dialogs("Yes", Path.Combine(_db.Folder, "doctors.csv"), "OK")
            form.btnExportDocQuery.PerformClick()
            Assert.Equal("No Data found to export", dialogs.Messages.Last())
        End Using
        Assert.Empty(Directory.GetFiles(_db.Folder, "*.csv"))
    End Sub

    <Fact>
    Public Sub MissingDatabaseGivesExportingFailedAndLogsTheReason()
        g_IsAdminPasswordVerified = True
        Dim missing As String = Path.Combine(_db.Folder, "Missing.mdb")
        Dim form As ExportData = OpenExportData(missing)
        Using dialogs As New Dialogs("Yes", Path.Combine(_db.Folder, "codes.csv"), "OK")
            form.btnExportFacilitiesData.PerformClick()
            Assert.StartsWith("Exporting Failed", dialogs.Messages.Last())
            Assert.Contains(missing, dialogs.Messages.Last())
        End Using
        ' Open's FileNotFoundException message, with the full missing path, is what reaches the
        ' log.
        Assert.Contains("Failed Data from HospCodes to Excel" & vbCrLf & "Could not find file '" & missing, g_Logger.Read())
        Assert.True(form.btnExportFacilitiesData.Enabled)
    End Sub
End Class
