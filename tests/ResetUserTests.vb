''' <summary>
''' Drives the Reset User window's Button1, which empties the users, challengeanswers and
''' PasswordHistory tables of an AbsPlus.mdb. Here a Yes/No prompt comes first and the password box
''' second, so the answers are given in that order, unlike in Export Data. The row counts of the
''' three tables, one each when made, show whether anything was deleted.
''' </summary>
Public Class ResetUserTests

    Private ReadOnly _db As New Databases

    Private Shared Function OpenResetUser(ByVal database As String) As ResetUser
        Dim form As ResetUser = OpenFromMenu(Of ResetUser)(Function(d) d.ResetUserToolStripMenuItem)
        form.txtDatabaseLocation.Text = database
        Return form
    End Function

    Private Function MakeAbsPlus() As String
        Return _db.Make("AbsPlus.mdb",
                        "CREATE TABLE users (UserName TEXT)", "INSERT INTO users VALUES ('ann')",
                        "CREATE TABLE challengeanswers (UserName TEXT, Answer TEXT)", "INSERT INTO challengeanswers VALUES ('ann', 'blue')",
                        "CREATE TABLE PasswordHistory (UserName TEXT, Password TEXT)", "INSERT INTO PasswordHistory VALUES ('ann', 'x')")
    End Function

    Private Function UserRows() As Long()
        Return {_db.Count("AbsPlus.mdb", "users"), _db.Count("AbsPlus.mdb", "challengeanswers"), _db.Count("AbsPlus.mdb", "PasswordHistory")}
    End Function

    <Fact>
    Public Sub ResetAllUserEmptiesTheUserTables()
        ' With the flag cleared, the password is asked for after the prompt.
        g_IsAdminPasswordVerified = False
        ' The file opened is Absplus.mdb in the folder of the path typed.
        Dim form As ResetUser = OpenResetUser(Path.Combine(Path.GetDirectoryName(MakeAbsPlus()), "Other.mdb"))
        Using dialogs As New Dialogs("Yes", "<SYSTEM_PASSWORD>", "OK")
            form.Button1.PerformClick()
            Assert.Equal("All users' account has been deleted sucessfully", dialogs.Messages.Last())
        End Using
        Assert.Equal({0L, 0L, 0L}, UserRows())
    End Sub

    <Fact>
    Public Sub ResetAllUserAsksForAWholePath()
        ' The truncated name is refused before any prompt. The whole name passes that check even
        ' though no such file exists, and "No" then stops at the prompt.
        Dim form As ResetUser = OpenResetUser("C:\AbsPlus.md")
        Using dialogs As New Dialogs("OK")
            form.Button1.PerformClick()
            Assert.Equal({"Please type or locate path for AbsPlus.mdb file under 'Database Location'"}, dialogs.Messages)
        End Using
        form.txtDatabaseLocation.Text = "C:\AbsPlus.mdb"
        Using dialogs As New Dialogs("No")
            form.Button1.PerformClick()
            Assert.Equal({"All users's accounts will be deleted. Do you want to continue?"}, dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub DeclinedOrWrongPasswordLeavesTheTables()
        g_IsAdminPasswordVerified = False
        Dim form As ResetUser = OpenResetUser(MakeAbsPlus())
        ' Answering "No" at the prompt ends the click after that single message, with no password
        ' box.
        Using dialogs As New Dialogs("No")
            form.Button1.PerformClick()
            Assert.Single(dialogs.Messages)
        End Using
        ' Here "wrong" goes into the password box after the "Yes".
        Using dialogs As New Dialogs("Yes", "wrong", "OK")
            form.Button1.PerformClick()
            Assert.Equal("Wrong Password", dialogs.Messages.Last())
        End Using
        Assert.Equal({1L, 1L, 1L}, UserRows())
    End Sub
End Class
