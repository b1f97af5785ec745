''' <summary>
''' Round-trips a small table through gExcel: ExportData writes two rows to a temporary .xlsx file,
''' and ReadSpreadsheet reads the Contacts sheet back, with the header row giving the column names.
''' </summary>
Public Class ExcelTests
    Inherits ProgramTest

    <Fact>
    Public Sub ExportThenReadSpreadsheetRoundTripsTheRows()
        Dim table As DataTable = gData.CreateEmptyTable("KeyID|Full_Name|Contact_Age", "VARCHAR|VARCHAR|INT", "Contacts")
        table.Rows.Add("K1", "Ann Lee", 40)
        table.Rows.Add("K2", "Bob Ray", DBNull.Value)
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".xlsx")

        Assert.True(gExcel.ExcelExists())
        Assert.Equal(2, gExcel.ExportData(table, path, False, False, False, ""))
        Dim read As DataTable = gExcel.ReadSpreadsheet(path, "Contacts", 0, False)

        Assert.Equal({"KeyID", "Full_Name", "Contact_Age"}, read.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
        Assert.Equal(2, read.Rows.Count)
        Assert.Equal("Bob Ray", read.Rows(1)("Full_Name"))
        ' Values come back as text: 40 reads as "40" and the null age as an empty string.
        Assert.Equal("40", read.Rows(0)("Contact_Age"))
        Assert.Equal("", read.Rows(1)("Contact_Age"))
    End Sub

End Class
