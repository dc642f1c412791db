' Deletes every row from the users, challengeanswers and PasswordHistory tables of an Access
' database whose path the user types or browses to, after a Yes/No confirmation and a maintenance
' password prompt. Two buttons run the same three deletes through different connection setups: one
' adds a workgroup file from the database's folder and a second password, and the other opens the
' Jet provider directly with one database password. Both reuse the shared
' GlobalVariables.g_OleDbConn and close it in a Finally block. Once either reset accepts the
' password, GlobalVariables.g_IsAdminPasswordVerified stays True and neither reset prompts again.
Imports System.IO
Imports System.Text
Imports System.Data.OleDb

Public Class ResetUser

    Private Sub btnResetUserTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetUserTable.Click
        Try


            ' Paths of fewer than 14 characters are rejected; "C:\AbsPlus.mdb", exactly 14, is
            ' a whole path and passes.
            If Me.txtDatabaseLocation.Text.Trim().Length >= 14 Then
                Call ResetUserAccountForOldVersion()
            Else
                MessageBox.Show("Please type or locate path for AbsPlus.mdb file under 'Database Location'", "Reset User Account", MessageBoxButtons.OK)

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Resetting User Account", MessageBoxButtons.OK)

        End Try

    End Sub


    Private Sub ResetUserAccountForOldVersion()
        Dim cnsAccessDBPath As String
        Dim cnsAccessDB As String
        Dim strPassword As String
        Dim cmd As OleDbCommand

        Try

            ' Clears the log so ShowMessage only shows errors from this run.
            Me.txtMessage.Text = String.Empty

            If MsgBox("All users's accounts will be deleted. Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


                cmd = New OleDbCommand

                ' The flag is shared with ResetUserAccountForNewVersion, which checks a different
                ' password, so passing either check unlocks both resets.
                If GlobalVariables.g_IsAdminPasswordVerified = True Then


                    'continue
                Else

                    strPassword = InputBox("Enter the Abstract Plus Maintenance Tool password:")

                    If strPassword = "CHANGE_ME" Then

                        GlobalVariables.g_IsAdminPasswordVerified = True
                    Else

                        MessageBox.Show("Empty or wrong password. Please try again", "Resetting users' account", MessageBoxButtons.OK)
                        ' Exits before any connection is opened, so the Finally below closes a
                        ' connection this call never opened.
                        Exit Sub
                    End If
                End If


                ' The workgroup file is expected beside the database: for "C:\x\AbsPlus.mdb" the
                ' System database becomes "C:\x\AbstractPlus.mdw".
                cnsAccessDBPath = Path.GetDirectoryName(Me.txtDatabaseLocation.Text.Trim())
                cnsAccessDB = GlobalVariables.g_cns & Me.txtDatabaseLocation.Text.Trim()

                ' g_DBPassword is sent as the workgroup user's password, and g_DBPassword_Old as
                ' the database password.
                GlobalVariables.g_OleDbConn.ConnectionString = String.Format("{0};User ID=AbstractPlus;Password=""{1}"";Mode=Share Deny None;Jet OLEDB:System database=""{2}\AbstractPlus.mdw"";OLE DB Services = -4;Jet OLEDB:Database Password={3};", cnsAccessDB, GlobalVariables.g_DBPassword, cnsAccessDBPath, GlobalVariables.g_DBPassword_Old)
                GlobalVariables.g_OleDbConn.Open()
                cmd.Connection = GlobalVariables.g_OleDbConn
                ' The three deletes run one by one with no transaction, so a failure part way
                ' leaves the earlier tables already emptied.
                cmd.CommandText = "DELETE FROM users"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "DELETE FROM challengeanswers"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "DELETE FROM PasswordHistory"
                cmd.ExecuteNonQuery()
                ' Closing here and again in Finally does no harm, because Close on an already
                ' closed OleDbConnection does nothing.
                GlobalVariables.g_OleDbConn.Close()
                MessageBox.Show("All users' accounts have been deleted sucessfully", "Resetting users' account", MessageBoxButtons.OK)


            End If


        Catch ex As Exception

            ' Logs the error in the text box and also shows it in a message box.
            ShowMessage(ex.Message)
            MessageBox.Show("Failed to reset users " + vbNewLine + ex.Message, "Reset Users", MessageBoxButtons.OK)

        Finally
            GlobalVariables.g_OleDbConn.Close()
        End Try
    End Sub


    Private Sub ShowMessage(ByVal messageString As String)
        ' Puts each new timestamped entry above the older text, so the newest message is at the
        ' top.
        Me.txtMessage.Text = Date.Now & "   " & messageString & vbNewLine & Me.txtMessage.Text

    End Sub

    Private Sub ResetUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sb As New StringBuilder
        sb.Append("Note:")
        sb.Append(vbNewLine)
        sb.Append(vbNewLine & "(1) If AbsPlus.mdb file is located other than suggested database-location above, please locate it by clicking on browse button.")
        sb.Append(vbNewLine)
        sb.Append(vbNewLine & "(2) This tool allows you to reset (delete) all users’ accounts from Abstract Plus.  After you reset, you will have to create user account using default user name and password. Please refer to Abstract Plus Installation guide provided with Abstract Plus install.")
        Me.rtbInstruction.Text = sb.ToString

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Dim openFileDialog1 As New OpenFileDialog()

        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        openFileDialog1.InitialDirectory = "C:\RegPlus\AbstractPlus\MDBS\"
        openFileDialog1.Filter = "Microsoft Access (*.mdb)|*.mdb|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try

                Me.txtDatabaseLocation.Text = openFileDialog1.FileName

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Locating AbsPlus.mdb file", MessageBoxButtons.OK)
            End Try

        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try


            ' Uses the same 14-character minimum as the other reset button.
            If Me.txtDatabaseLocation.Text.Trim().Length >= 14 Then
                Call ResetUserAccountForNewVersion()
            Else

                MessageBox.Show("Please type or locate path for AbsPlus.mdb file under 'Database Location'", "Reset User Account", MessageBoxButtons.OK)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Resetting User Account", MessageBoxButtons.OK)

        End Try
    End Sub


    Private Function ResetUserAccountForNewVersion() As Boolean
        Dim cnsAccessDBPath As String
        Dim strPassword As String
        Dim result As Object

        Try

            Me.txtMessage.Text = String.Empty

            ' If the user answers No, no Return runs, and the function returns the default, False.
            If MsgBox("All users's accounts will be deleted. Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Dim cmd As New OleDbCommand

                If GlobalVariables.g_IsAdminPasswordVerified = True Then


                    'continue
                Else
                    strPassword = InputBox("Enter the Abstract Plus Maintenance Tool password:")

                    If strPassword = GlobalVariables.g_SystemPassword Then
                        GlobalVariables.g_IsAdminPasswordVerified = True

                        'continue
                    Else

                        MessageBox.Show("Wrong Password", "Resetting users' account", MessageBoxButtons.OK)
                        ' Button1_Click ignores this return value, so the wrong-password message
                        ' is the only feedback.
                        Return False
                    End If
                End If

                cnsAccessDBPath = Path.GetDirectoryName(Me.txtDatabaseLocation.Text.Trim())
                ' Only the folder of the typed path is used, and the file name is always
                ' Absplus.mdb: a path like "D:\Data\copy.mdb" opens "D:\Data\Absplus.mdb".
                GlobalVariables.g_OleDbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & cnsAccessDBPath & "\Absplus.mdb; Jet OLEDB:Database Password=" & GlobalVariables.g_DBPassword & ";"
                GlobalVariables.g_OleDbConn.Open()
                cmd.Connection = GlobalVariables.g_OleDbConn
                cmd.CommandText = "DELETE FROM users"
                result = cmd.ExecuteNonQuery

                cmd.CommandText = "DELETE FROM challengeanswers"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "DELETE FROM PasswordHistory"
                cmd.ExecuteNonQuery()

                ' Only the count from the users delete is checked, and both other deletes have
                ' already run by then. A False return here shows no message.
                If result = -1 Then
                    Return False
                Else
                    MessageBox.Show("All users' account has been deleted sucessfully", "Resetting users' account", MessageBoxButtons.OK)
                    Return True

                End If

            End If

        Catch ex As Exception
            ' Throw ex resets the exception's stack trace. Button1_Click catches it and shows only
            ' the message. Finally still closes the connection first.
            Throw ex
        Finally
            GlobalVariables.g_OleDbConn.Close()
        End Try

    End Function

End Class
