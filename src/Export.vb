Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

''' <summary>
''' Writes a DataTable to ExportFilePath, which must be set before either export is called.
''' </summary>
Public Class Export

    Dim _ExportFilePath As String
    Property ExportFilePath() As String
        Get
            Return Me._ExportFilePath
        End Get
        Set(ByVal Value As String)
            Me._ExportFilePath = Value
        End Set
    End Property

    Public Function ExportToCSVFile(ByVal dt As DataTable) As Boolean
        Dim line As String = ""
        Dim ch As String = ""

        Dim OpenStream As StreamWriter = Nothing
        Try
            ' An existing file at this path is overwritten.
            OpenStream = New StreamWriter(ExportFilePath)

            For Each dc As DataColumn In dt.Columns
                ' Columns named "sequence" in any case are left out of both the header and the
                ' rows.
                If dc.ColumnName.ToLower() <> "sequence" Then
                    ' The separator is put before every field and dropped from the line's start
                    ' when it is written, so columns Id and Name give the line "Id, Name".
                    ch = ch & ", " & CsvField(dc.ColumnName)
                End If
            Next
            OpenStream.WriteLine(Mid(ch, 3))


            For Each dr As DataRow In dt.Rows
                For Each dc As DataColumn In dt.Columns
                    If dc.ColumnName.ToLower() <> "sequence" Then
                        line = line & ", " & CsvField(dr(dc.ColumnName).ToString)
                    End If
                Next
                OpenStream.WriteLine(Mid(line, 3))
                line = ""
            Next
            Return True
        Catch excep As Exception
            Throw excep

        Finally
            If OpenStream IsNot Nothing Then
                OpenStream.Flush()
                OpenStream.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Puts a field that holds a comma, a quote or a line break in quotes and doubles its quotes,
    ''' so that it stays one field of its line.
    ''' </summary>
    Private Function CsvField(ByVal field As String) As String
        If field.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return field
        Return """" & field.Replace("""", """""") & """"
    End Function

    ''' <summary>
    ''' Fills one object array, with headers in row 0 and data from row 1, then writes it to the
    ''' sheet in a single Range assignment.
    ''' </summary>
    Public Function ExportToExcel(ByVal DT As DataTable) As Boolean
        Dim i As Integer
        Dim oXL As New Excel.ApplicationClass
        Dim oWB As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        oWB = oXL.Workbooks.Add()
        Dim SheetNum As Integer


        SheetNum = 1
        Try
            Dim r As Integer
            Dim RangeString As String
            Dim objData(DT.Rows.Count, DT.Columns.Count - 1) As Object

            For i = 0 To DT.Columns.Count - 1
                objData(0, i) = DT.Columns(i).ColumnName
            Next
            For i = 0 To DT.Columns.Count - 1
                For r = 0 To DT.Rows.Count - 1
                    objData(r + 1, i) = DT.Rows(r).ItemArray(i)
                Next
            Next
            ' If the table has more than 26 columns, such as 30, the A1Style will be like "AD1".
            'hence, the substring for the first character will be A
            ' the substring for the 2nd Character will be D
            Dim lastColumnLetters As String = String.Empty
            'Storing all Letters of A1 style 
            Dim a1StyleLetter As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
            'Number of letters in the alphabet
            Dim letterCount As Integer = a1StyleLetter.Length
            If DT.Columns.Count > letterCount Then
                lastColumnLetters = a1StyleLetter.Substring(((DT.Columns.Count - 1) \ letterCount) - 1, 1)
            End If
            ' Handles up to 702 columns (ZZ); e.g. 53 columns gives 52 \ 26 - 1 = 1 ("B") and 52
            ' Mod 26 = 0 ("A"), so "BA".
            lastColumnLetters = lastColumnLetters + a1StyleLetter.Substring(((DT.Columns.Count - 1) Mod letterCount), 1)
            'Storing the A1 style string , First letter will be Previous column's Alphabeth variable lastColumnLetters
            oSheet = CType(oWB.Sheets.Add(oWB.Sheets(SheetNum), , 1, Excel.XlSheetType.xlWorksheet), Excel.Worksheet)
            ' Excel rejects sheet names over 31 characters or containing characters such as / or
            ' *.
            oSheet.Name = DT.TableName
            ' The extra row is for the header: 10 rows and 30 columns give "A1:AD11".
            RangeString = String.Format("A1:{0}{1}", lastColumnLetters, DT.Rows.Count + 1)

            oSheet.Range(RangeString).Value2 = objData
            CType(oSheet.Rows(1), Microsoft.Office.Interop.Excel.Range).Font.Bold = True
            oSheet = Nothing
            ' Saved as XML Spreadsheet whatever extension ExportFilePath has.
            oWB.SaveAs(ExportFilePath, Excel.XlFileFormat.xlXMLSpreadsheet, , , , , Excel.XlSaveAsAccessMode.xlExclusive)
            Return True
        Catch ex As Exception
            g_Logger.Write("Exporting to Excel failed" & ex.Message, True)
            Throw ex
        Finally
            oWB.Close(False)
            oWB = Nothing
            oXL.Quit()
            oXL = Nothing
            ' Collecting and running finalizers releases the COM references so the Excel process
            ' can exit after Quit.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try
    End Function

End Class
