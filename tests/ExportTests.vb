Imports System.Xml.Linq

''' <summary>
''' Checks Export.ExportToExcel end to end. A three-column DataTable with two rows is written to a
''' random .xml file in the temp folder, and the saved spreadsheet is read back. The worksheet named
''' after the table must hold the header row and then each data row, with cells joined by "|",
''' including the Integer column as "3" and "4".
''' </summary>
Public Class ExportTests

    <Fact>
    Public Sub ExportToExcelWritesTheTableAsANamedSheet()
        Dim table As New DataTable("Doctors")
        table.Columns.Add("DocId")
        table.Columns.Add("Question")
        table.Columns.Add("Visits", GetType(Integer))
        table.Rows.Add("D1", "Why?", 3)
        table.Rows.Add("D2", "How?", 4)
        Dim export As New Export With {.ExportFilePath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xml")}

        Assert.True(export.ExportToExcel(table))

        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim sheet As XElement = XDocument.Load(export.ExportFilePath).Descendants(ss + "Worksheet").Single(Function(w) w.Attribute(ss + "Name").Value = "Doctors")
        Dim rows = sheet.Descendants(ss + "Row").Select(Function(r) String.Join("|", r.Elements(ss + "Cell").Select(Function(c) c.Value)))
        Assert.Equal({"DocId|Question|Visits", "D1|Why?|3", "D2|How?|4"}, rows)
    End Sub
End Class
