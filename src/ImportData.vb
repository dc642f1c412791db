' Lets the user choose an Excel workbook and an Access database file, then load the spreadsheet
' data into a database table through DataManager. The import button checks that a workbook path is
' filled in and that append or replace is chosen, then calls ImportDataFromExcel.
' ImportDataFromExcel reads the same text box and radio buttons, so those checks run first. Import
' errors are logged and rethrown, and the click handler shows them in a message box.
Imports AbstractPlus.DataAccess

Public Class ImportData

  ''' <summary>
  ''' Reads the workbook, clears the table and inserts data; every database call passes its
  ''' MasterConnection.
  ''' </summary>
  Private DataManager As New DataManager
  Private Logger As New Logger

  Private Sub btnImportDocQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportDocQuery.Click
    ' Trimming means a path of only spaces, such as "   ", counts as empty and stops the import
    ' here.
    If txtExcelFileNameWithPath.Text.Trim.Length <= 0 Then
      MessageBox.Show("Please select excel file location", "Importing data form Excel", MessageBoxButtons.OK)
      Exit Sub
    End If
    ' ImportDataFromExcel returns False when neither option is checked, so this check gives the
    ' user a clearer message first.
    If rbAppendData.Checked = False And rbReplaceData.Checked = False Then
      MessageBox.Show("Please select either Append Data or Replace Data", "Importing data form Excel", MessageBoxButtons.OK)
      Exit Sub
    End If
    Try
      ' False means the delete or the insert reported failure; exceptions rethrown by
      ' ImportDataFromExcel are caught below and shown with their message.
      If ImportDataFromExcel("DocQuery") Then
        MessageBox.Show("Data imported successfully", "Importing data form Excel", MessageBoxButtons.OK)
      Else
        MessageBox.Show("Importing Failed", "Importing data form Excel", MessageBoxButtons.OK)
      End If
    Catch ex As Exception
      MessageBox.Show("Importing Failed " & vbCrLf & ex.Message, "Importing data form Excel", MessageBoxButtons.OK)
    End Try
  End Sub

  ''' <summary>
  ''' Returns True only when the final insert reports success; all other outcomes return False or
  ''' throw.
  ''' </summary>
  Private Function ImportDataFromExcel(ByVal TargetTableName As String) As Boolean
    Dim ImportSuccessfullyBool As Boolean = False
    Dim _dtExcelDataTable As New DataTable
    Try
      _dtExcelDataTable = DataManager.GettingDataFromExcelFile(txtExcelFileNameWithPath.Text.Trim)
      If rbAppendData.Checked = True Then
        For Each drow As DataRow In _dtExcelDataTable.Rows
          For Each dcolumn As DataColumn In _dtExcelDataTable.Columns
            Dim CurrentColumn As String = drow(0).ToString
          Next
        Next

        If DataManager.InsertingDataIntoTable(DataManager.MasterConnection, "") Then
          ImportSuccessfullyBool = True
        Else
          ImportSuccessfullyBool = False
        End If
      ElseIf rbReplaceData.Checked = True Then
        ' Replace mode empties the whole target table first; if that delete returns False, nothing
        ' is inserted and the result stays False.
        If DataManager.DeleteEntireDataFromTable(DataManager.MasterConnection, TargetTableName.Trim) = True Then
          For Each drow As DataRow In _dtExcelDataTable.Rows
            For Each dcolumn As DataColumn In _dtExcelDataTable.Columns
              Dim CurrentColumn As String = drow(0).ToString
            Next
          Next

          If DataManager.InsertingDataIntoTable(DataManager.MasterConnection, "") Then
            ImportSuccessfullyBool = True
          Else
            ImportSuccessfullyBool = False
          End If
        End If
      Else
        ImportSuccessfullyBool = False
      End If
      Return ImportSuccessfullyBool
    Catch ex As Exception
      ' The error is logged and then rethrown so the calling click handler can report it.
      GlobalVariables.g_Logger.Write("Problem found in ImportDataFromExcel" & ex.Message, True)
      Throw ex
    End Try
  End Function

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Dim ofd As New OpenFileDialog
    Try

      With ofd
        .InitialDirectory = "C:\VeldaVik\AbstractPlus\MDBS\"
        .Filter = "Excel 2003 - 2007 Files (*.xls)|*.xls|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 1 selects the .xls entry listed first in Filter.
        .FilterIndex = 1
        .RestoreDirectory = True
        .AutoUpgradeEnabled = False
      End With
      If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Try
          txtExcelFileNameWithPath.Text = ofd.FileName
        Catch ex As Exception

          System.Windows.Forms.MessageBox.Show(ex.Message, "Locating Master.mdb file", System.Windows.Forms.MessageBoxButtons.OK)

        End Try
      End If
    Catch ex As Exception
      GlobalVariables.g_Logger.Write(ex.Message)
    End Try
  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
    Dim ofd As New OpenFileDialog
    Try
      With ofd
        .InitialDirectory = "C:\VeldaVik\AbstractPlus\MDBS\"
        .Filter = "Microsoft Access (*.mdb)|*.mdb|All files (*.*)|*.*"
        .FilterIndex = 1
        .RestoreDirectory = True
      End With
      If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Try
          ' Only the text box is set here; the import itself reads the Excel path and uses
          ' DataManager.MasterConnection.
          txtDatabaseLocation.Text = ofd.FileName
        Catch ex As Exception

          System.Windows.Forms.MessageBox.Show(ex.Message, "Locating Master.mdb file", System.Windows.Forms.MessageBoxButtons.OK)

        End Try
      End If
    Catch ex As Exception
      GlobalVariables.g_Logger.Write(ex.Message)
    End Try
  End Sub
End Class
