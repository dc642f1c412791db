Imports System.Reflection
Imports Mono.Data.Sqlite

' The tests share the program's global state (the password flag, g_OleDbConn) and its forms.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers, in turn, the modal dialogs that a click opens, from a timer that ticks inside their
''' modal loops. A message box is answered by pressing the button named, and its text is kept in
''' Messages; an input box or a file dialog gets the answer typed and is accepted.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly _answers As Queue(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 100}
    Private _answered As Form

    Public Sub New(ByVal ParamArray answers() As String)
        _answers = New Queue(Of String)(answers)
        AddHandler _timer.Tick, AddressOf Answer
        _timer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing OrElse dialog Is _answered Then Return
        _answered = dialog
        ' A dialog that no answer was given for is closed, so that a test never waits forever.
        Dim text As String = If(_answers.Count > 0, _answers.Dequeue(), Nothing)
        If dialog.GetType().Name = "MessageBoxForm" Then
            Messages.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
            Dim button As Button = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = text)
            If button IsNot Nothing Then button.PerformClick() Else dialog.Close()
        ElseIf text Is Nothing Then
            dialog.Close()
        Else
            Dim box As Control = dialog.Controls.OfType(Of TextBox)().Cast(Of Control)().Concat(dialog.Controls.OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)).First()
            box.Text = text
            dialog.AcceptButton.PerformClick()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class

Friend Module Menus
    ''' <summary>
    ''' Shows a new Dashboard, clicks the menu item that menu picks from it, as a user does, and
    ''' returns the window that opened inside it.
    ''' </summary>
    Public Function OpenFromMenu(Of T As Form)(ByVal menu As Func(Of Dashboard, ToolStripMenuItem)) As T
        Dim dashboard As New Dashboard
        dashboard.Show()
        menu(dashboard).PerformClick()
        Return dashboard.MdiChildren.OfType(Of T)().Single()
    End Function
End Module

''' <summary>
''' SQLite files under .mdb names in a new temporary folder, as the OleDb stand-in reads them.
''' </summary>
Friend Class Databases
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Function Make(ByVal fileName As String, ByVal ParamArray statements() As String) As String
        Dim file As String = Path.Combine(Folder, fileName)
        Using connection As New SqliteConnection("Data Source=" & file)
            connection.Open()
            For Each statement As String In statements
                Using command As New SqliteCommand(statement, connection)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return file
    End Function

    Public Function Count(ByVal fileName As String, ByVal table As String) As Long
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Folder, fileName))
            connection.Open()
            Using command As New SqliteCommand("SELECT COUNT(*) FROM " & table, connection)
                Return CLng(command.ExecuteScalar())
            End Using
        End Using
    End Function
End Class
