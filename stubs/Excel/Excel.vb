' Stand-in for Excel's interop assembly: Excel is a host program that can't be had here. It holds
' only what Export.ExportToExcel calls. A workbook keeps the values put into its sheets' ranges,
' and SaveAs writes it to a file as an XML Spreadsheet 2003 document.
' The project's RootNamespace puts these types in Microsoft.Office.Interop.Excel.
Imports System.Globalization
Imports System.Xml

Public Enum XlSheetType
    xlWorksheet = -4167
End Enum

Public Enum XlFileFormat
    xlXMLSpreadsheet = 46
End Enum

Public Enum XlSaveAsAccessMode
    xlNoChange = 1
    xlShared = 2
    xlExclusive = 3
End Enum

Public Class ApplicationClass
    Public ReadOnly Property Workbooks As New Workbooks

    ''' <summary>
    ''' An empty body: Excel's Quit ends the Excel application, while here nothing happens.
    ''' </summary>
    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Add() As Workbook
        Return New Workbook
    End Function
End Class

Public Class Workbook
    Private Const SpreadsheetNamespace As String = "urn:schemas-microsoft-com:office:spreadsheet"

    Public ReadOnly Property Sheets As New Sheets

    ''' <summary>
    ''' Writes every sheet, in order, whatever FileFormat is given.
    ''' </summary>
    Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing, Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
        Dim ns As String = SpreadsheetNamespace
        Using w As XmlWriter = XmlWriter.Create(CStr(Filename), New XmlWriterSettings With {.Indent = True})
            w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
            w.WriteStartElement("Workbook", ns)
            w.WriteAttributeString("xmlns", "ss", Nothing, ns)
            w.WriteStartElement("Styles", ns)
            w.WriteStartElement("Style", ns)
            w.WriteAttributeString("ID", ns, "Bold")
            w.WriteStartElement("Font", ns)
            w.WriteAttributeString("Bold", ns, "1")
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteEndElement()
            For Each sheet As Worksheet In Sheets.List
                w.WriteStartElement("Worksheet", ns)
                w.WriteAttributeString("Name", ns, sheet.Name)
                w.WriteStartElement("Table", ns)
                For r As Integer = 1 To sheet.Values.Count
                    w.WriteStartElement("Row", ns)
                    If sheet.BoldRows.Contains(r) Then w.WriteAttributeString("StyleID", ns, "Bold")
                    For Each value As Object In sheet.Values(r - 1)
                        w.WriteStartElement("Cell", ns)
                        If value IsNot Nothing AndAlso Not IsDBNull(value) Then
                            w.WriteStartElement("Data", ns)
                            Select Case Type.GetTypeCode(value.GetType())
                                Case TypeCode.Boolean
                                    w.WriteAttributeString("Type", ns, "Boolean")
                                    w.WriteString(If(CBool(value), "1", "0"))
                                Case TypeCode.DateTime
                                    w.WriteAttributeString("Type", ns, "DateTime")
                                    w.WriteString(CDate(value).ToString("yyyy-MM-ddTHH:mm:ss.fff", CultureInfo.InvariantCulture))
                                Case TypeCode.SByte To TypeCode.Decimal
                                    w.WriteAttributeString("Type", ns, "Number")
                                    w.WriteString(Convert.ToString(value, CultureInfo.InvariantCulture))
                                Case Else
                                    w.WriteAttributeString("Type", ns, "String")
                                    w.WriteString(value.ToString())
                            End Select
                            w.WriteEndElement()
                        End If
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Using
    End Sub

    ''' <summary>
    ''' Export closes without saving again, so SaveChanges is not read.
    ''' </summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
    End Sub
End Class

''' <summary>
''' A new workbook holds one empty sheet, Sheet1. Indexes start at 1.
''' </summary>
Public Class Sheets
    Friend ReadOnly List As New List(Of Worksheet) From {New Worksheet With {.Name = "Sheet1"}}
    Private _made As Integer = 1

    ''' <summary>
    ''' Only a numeric index works here, because CInt of a sheet name such as "Sheet1" throws.
    ''' Excel's Sheets also accepts a sheet's name.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Object
        Get
            Return List(CInt(Index) - 1)
        End Get
    End Property

    ''' <summary>
    ''' Puts Count new worksheets before Before, else after After, else first; returns the last made.
    ''' </summary>
    Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Object
        ' Type is not read, so only worksheets are made. Excel's Add can also make a chart sheet
        ' from it.
        Dim at As Integer = 0
        If Before IsNot Nothing Then
            at = List.IndexOf(DirectCast(Before, Worksheet))
        ElseIf After IsNot Nothing Then
            at = List.IndexOf(DirectCast(After, Worksheet)) + 1
        End If
        Dim sheet As Worksheet = Nothing
        For i As Integer = 1 To If(Count Is Nothing, 1, CInt(Count))
            _made += 1
            sheet = New Worksheet With {.Name = "Sheet" & _made}
            List.Insert(at, sheet)
            at += 1
        Next
        Return sheet
    End Function
End Class

Public Class Worksheet
    Public Property Name As String
    ' Values(r - 1)(c - 1) is the value of row r, column c.
    Friend ReadOnly Values As New List(Of List(Of Object))
    Friend ReadOnly BoldRows As New HashSet(Of Integer)

    Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
        Get
            Return New Range(Me, CStr(Cell1))
        End Get
    End Property

    ''' <summary>
    ''' The range returned is the single cell in column A, where Excel gives the whole row.
    ''' Font.Bold still reaches the whole row because bold is kept per row.
    ''' </summary>
    Public ReadOnly Property Rows(ByVal RowIndex As Object) As Range
        Get
            Return New Range(Me, "A" & CInt(RowIndex))
        End Get
    End Property

    Friend Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
        While Values.Count < row
            Values.Add(New List(Of Object))
        End While
        Dim cells As List(Of Object) = Values(row - 1)
        While cells.Count < column
            cells.Add(Nothing)
        End While
        cells(column - 1) = value
    End Sub
End Class

''' <summary>
''' Cells from an A1-style address such as "B2" or "A1:AD11".
''' </summary>
Public Class Range
    Private ReadOnly _sheet As Worksheet
    Private _top, _left, _bottom, _right As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal address As String)
        _sheet = sheet
        Dim corners() As String = address.Replace("$", "").ToUpperInvariant().Split(":"c)
        ReadCell(corners(0), _top, _left)
        ReadCell(corners(corners.Length - 1), _bottom, _right)
    End Sub

    Private Shared Sub ReadCell(ByVal cell As String, ByRef row As Integer, ByRef column As Integer)
        Dim i As Integer = 0
        column = 0
        While Char.IsLetter(cell(i))
            column = column * 26 + AscW(cell(i)) - AscW("A"c) + 1
            i += 1
        End While
        row = Integer.Parse(cell.Substring(i), CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Takes a two-dimensional array; cells of the range beyond the array keep their values.
    ''' </summary>
    Public WriteOnly Property Value2 As Object
        Set(ByVal value As Object)
            ' Only a two-dimensional array is taken. A single value, which Excel writes into every
            ' cell of the range, fails the DirectCast here.
            Dim data(,) As Object = DirectCast(value, Object(,))
            For r As Integer = 0 To Math.Min(_bottom - _top, data.GetUpperBound(0))
                For c As Integer = 0 To Math.Min(_right - _left, data.GetUpperBound(1))
                    _sheet.SetValue(_top + r, _left + c, data(r, c))
                Next
            Next
        End Set
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(_sheet, _top, _bottom)
        End Get
    End Property
End Class

''' <summary>
''' Bold is kept for whole rows, as Export sets it on a row.
''' </summary>
Public Class Font
    Private ReadOnly _sheet As Worksheet
    Private ReadOnly _top, _bottom As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal top As Integer, ByVal bottom As Integer)
        _sheet = sheet
        _top = top
        _bottom = bottom
    End Sub

    Public WriteOnly Property Bold As Object
        Set(ByVal value As Object)
            For r As Integer = _top To _bottom
                If CBool(value) Then _sheet.BoldRows.Add(r) Else _sheet.BoldRows.Remove(r)
            Next
        End Set
    End Property
End Class
