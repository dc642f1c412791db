Imports System.Text
Imports System.IO


''' <summary>
''' Appends timestamped entries to a text file. Write is skipped unless debug mode is on or the
''' caller forces it.
''' </summary>
Public Class Logger

#Region "Constructor"
  Public Sub New()
  End Sub
#End Region

#Region "Members"


#End Region

#Region "Properties"
  ' Simple property to define whether to write or not
  '
  Public Property FileNameWithPath As String = System.Environment.CurrentDirectory & "\log.txt"
  ''' <summary>
  ''' While False, Write does nothing unless ForceToEnableDebugWrite is True.
  ''' </summary>
  Public Property IsEnableDebugMode As Boolean = False

#End Region

#Region "Methods"

  ' Write a formatted string to the logfile
  '
  Public Sub Write(ByVal MessageString As String, Optional ByVal ForceToEnableDebugWrite As Boolean = False)
    Dim sb As New System.Text.StringBuilder

    ' Abort if string has no length
    '
    If String.IsNullOrEmpty(MessageString) Then Exit Sub

    ' Abort if not in debug mode
    '
    If Me.IsEnableDebugMode = False AndAlso ForceToEnableDebugWrite = False Then Exit Sub

    Try

      ' Append mode: existing entries are kept, and the file is created if it is absent.
      Dim sw As New StreamWriter(Me.FileNameWithPath, True)

      ' Each entry is the timestamp, a dashed separator, the message, then blank lines.
      sb.Append(Format$(Date.Now, "yyyy-MM-dd HH:mm:ss"))
      sb.Append(vbCrLf & "----------------------------------------- ")
      sb.Append(vbCrLf & MessageString)
      sb.Append(vbCrLf & vbCrLf)
      sw.WriteLine(sb.ToString)
      sw.Flush()
      sw.Close()

    Catch ex As Exception
      ' Write failures are shown to the user rather than rethrown.
      MessageBox.Show("Fail to write logfile" & vbCrLf & ex.Message, "Logger", MessageBoxButtons.OK)
    End Try

  End Sub

  ' Recreate the log file and add a blank line
  '
  Public Sub Reset()
    ' The delete is needed because OpenOrCreate alone would reuse the old file and leave its tail
    ' after the new line.
    Dim fi As New FileInfo(Me.FileNameWithPath)

    Try
      ' If log file exists delete it
      '
      If fi.Exists Then File.Delete(Me.FileNameWithPath)

      ' Recreate log file and add a blank line 
      '
      Using sw As StreamWriter = New StreamWriter(File.Open(Me.FileNameWithPath, FileMode.OpenOrCreate))

        sw.WriteLine("")
      End Using
    Catch ex As Exception
      Throw New Exception("Error in Logger.Reset " & ex.Message)
    Finally

    End Try
  End Sub

  Public Function Read() As String
    Dim sb As New System.Text.StringBuilder
    Dim LogInfoAsString As String
    Try
      If System.IO.File.Exists(Me.FileNameWithPath) Then
        ' Read the logfile
        '
        Using r As StreamReader = New StreamReader(Me.FileNameWithPath)

          While (r.Peek() <> -1)
            sb.Append(r.ReadLine & vbCrLf)
          End While
        End Using

      Else
        ' A missing file returns this text rather than throwing.
        sb.Append("Import Log file was not created.")
      End If
      LogInfoAsString = sb.ToString
    Catch ex As Exception
      Throw New Exception("Error in Logger.Read " & ex.Message)
    End Try
    Return LogInfoAsString
  End Function
#End Region

End Class
