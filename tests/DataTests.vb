''' <summary>
''' Checks gData's table storage and gPrefs' settings file against real storage. One test creates a
''' uniquely named table in the default database, saves rows keyed by KeyID, reads them sorted and
''' filtered, and deletes by key. Another uses a fresh folder as the connection string to show that
''' a missing table reads as Nothing and that validating again with more columns widens the table.
''' The last round-trips settings through SaveSetting, ReadSetting and DeleteSetting.
''' </summary>
Public Class DataTests
    Inherits ProgramTest

    Private Const Names As String = "KeyID|Full_Name|Contact_Age|IsActive"
    Private Const Types As String = "VARCHAR|VARCHAR|INT|VARCHAR"

    Private Shared Function NewRow(ByVal table As DataTable, ByVal key As String, ByVal name As String, ByVal age As Object) As DataRow
        Dim row As DataRow = table.NewRow
        row("KeyID") = key
        row("Full_Name") = name
        row("Contact_Age") = age
        row("IsActive") = "Yes"
        Return row
    End Function

    <Fact>
    Public Sub RowsAreSavedUpdatedFilteredAndDeletedByKey()
        Assert.True(gApp.VerifyDefaultDatabase())
        Dim conn As String = gData.CurrentConnectionString
        ' The "N" format gives 32 hex digits without hyphens, so each run writes to its own new
        ' table.
        Dim tableName As String = "Test_" & Guid.NewGuid.ToString("N")
        Assert.True(gData.BDFValidateTable(conn, tableName, Names, Types, True))

        ' This table only lends its schema to NewRow; the rows are never added to it, and each
        ' save sends one row.
        Dim detached As DataTable = gData.CreateEmptyTable(Names, Types, tableName)
        Assert.Equal(1, gData.BDFSaveDataRow(NewRow(detached, "K1", "Ann", 40), conn, tableName, Names, Types))
        Assert.Equal(1, gData.BDFSaveDataRow(NewRow(detached, "K2", "Bob", DBNull.Value), conn, tableName, Names, Types))
        Dim changed As DataRow = NewRow(detached, "K1", "Ann Lee", 41)
        ' Saving K1 again counts one row, yet the read below finds two rows, not three: a save
        ' with an existing key updates that row.
        Assert.Equal(1, gData.BDFSaveDataRow(changed, conn, tableName, Names, Types))

        ' K2's name sorts first in descending order, so row 1 is K1 carrying the updated age 41.
        Dim all As DataTable = gData.BDFReadData(conn, tableName, Names, Types, False, "", "Full_Name DESC")
        Assert.Equal({"Bob", "Ann Lee"}, all.Rows.Cast(Of DataRow).Select(Function(r) r("Full_Name").ToString).ToArray)
        Assert.Equal(41, all.Rows(1)("Contact_Age"))
        ' Read rows are not yet accepted, so a screen's Delete takes them out at once.
        all.Rows(0).Delete()
        Assert.Equal(1, all.Rows.Count)

        ' K1 at 41 passes both conditions; K2's null age fails the comparison, so Single sees
        ' exactly one row.
        Dim filtered As DataTable = gData.BDFReadData(conn, tableName, Names, Types, False, "Contact_Age > 40 AND IsActive = 'Yes'")
        Assert.Equal("K1", filtered.Rows.Cast(Of DataRow).Single()("KeyID"))

        ' The first delete of K2 removes one row, which also shows the in-memory Delete above
        ' never reached storage; repeating it finds nothing and returns 0 instead of failing.
        Assert.Equal(1, gData.BDFDeleteByQueryOrKey(conn, tableName, "", "K2", False))
        Assert.Equal(0, gData.BDFDeleteByQueryOrKey(conn, tableName, "", "K2", False))
        Assert.Equal(1, gData.BDFReadData(conn, tableName, Names, Types).Rows.Count)
    End Sub

    <Fact>
    Public Sub ValidateTableAddsMissingColumnsAndReadFailsWithoutTable()
        Dim conn As String = NewFolder()
        Assert.Null(gData.BDFReadData(conn, "Missing", Names, Types))
        Assert.True(gData.BDFValidateTable(conn, "Grow", "KeyID|Full_Name", "VARCHAR|VARCHAR", True))
        ' The second call names two more columns for the same table; the read afterwards has all
        ' four, with INT mapped to Integer.
        Assert.True(gData.BDFValidateTable(conn, "Grow", Names, Types, True))
        Dim read As DataTable = gData.BDFReadData(conn, "Grow", Names, Types)
        Assert.Equal(4, read.Columns.Count)
        Assert.Equal(GetType(Integer), read.Columns("Contact_Age").DataType)
    End Sub

    <Fact>
    Public Sub SettingsPersistInTheIniFileAndCanBeDeleted()
        gPrefs.SaveSetting("TestSection", "Colour", "blue")
        gPrefs.SaveSetting("TestSection", "Size", "9")
        Assert.Equal("blue", gPrefs.ReadSetting("TestSection", "Colour"))
        gPrefs.DeleteSetting("TestSection", "Colour")
        Assert.Equal("", gPrefs.ReadSetting("TestSection", "Colour"))
        Assert.Equal("9", gPrefs.ReadSetting("TestSection", "Size"))
        Assert.Contains("Size=9", File.ReadAllText(gPrefs.PrefsFilePath))
        ' The database path is a preference too, so the data is found again on the next start.
        Assert.Equal(gData.AppLastOpenDatabase, gPrefs.ReadSetting("Database", "AppLastOpenDatabase"))
    End Sub

End Class
