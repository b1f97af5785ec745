Imports System.IO

''' <summary>
''' The program's data layer. A database is a folder: the .bdf file names it, and each table is
''' kept beside it as a DataTable XML file with its schema (table name plus ".xml").
''' </summary>
Friend NotInheritable Class gData

    Friend Shared FLDTYPE_INT As String = gUtils.FLDTYPE_INT
    Friend Shared FLDTYPE_BIGINT As String = gUtils.FLDTYPE_BIGINT
    Friend Shared FLDTYPE_NUMERIC As String = gUtils.FLDTYPE_NUMERIC
    Friend Shared FLDTYPE_DATE As String = gUtils.FLDTYPE_DATE
    Friend Shared FLDTYPE_MEMO As String = gUtils.FLDTYPE_MEMO
    Friend Shared FLDTYPE_VARCHAR As String = gUtils.FLDTYPE_VARCHAR

    Private Const KEY_FIELD As String = "KeyID"

    ''' <summary>
    ''' The database file, kept in the user's preferences so it is found again on the next start.
    ''' </summary>
    Friend Shared Property AppLastOpenDatabase() As String
        Get
            Return gPrefs.ReadSetting("Database", "AppLastOpenDatabase", False)
        End Get
        Set(ByVal value As String)
            gPrefs.SaveSetting("Database", "AppLastOpenDatabase", value, False)
        End Set
    End Property

    Friend Shared ReadOnly Property CurrentConnectionString() As String
        Get
            Return BDFCreateConnectionString(AppLastOpenDatabase, False, False, False, False)
        End Get
    End Property

    ''' <summary>
    ''' Creates the database file and its folder. Returns True when the file exists afterwards.
    ''' </summary>
    Friend Shared Function BDFCreateDatabase(ByVal databasePath As String, ByVal overwriteFile As Boolean, ByVal showMessage As Boolean) As Boolean
        Try
            Dim folder As String = BDFCreateConnectionString(databasePath, False, False, False, False)
            If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
            If overwriteFile Or Not File.Exists(databasePath) Then File.WriteAllText(databasePath, My.Application.Info.AssemblyName)
            Return File.Exists(databasePath)
        Catch ex As Exception
            gLogs.WriteToLog(ex, showMessage, databasePath)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the folder that holds the database file, ending in a separator; the tables live there.
    ''' </summary>
    Friend Shared Function BDFCreateConnectionString(ByVal databasePath As String, ByVal readOnlyAccess As Boolean, ByVal exclusiveAccess As Boolean, ByVal showMessage As Boolean, ByVal encryptData As Boolean) As String
        Dim pos As Integer = Math.Max(databasePath.LastIndexOf("\"c), databasePath.LastIndexOf("/"c))
        Return databasePath.Substring(0, pos + 1)
    End Function

    Private Shared Function TablePath(ByVal connString As String, ByVal tableName As String) As String
        Return connString & tableName & ".xml"
    End Function

    Private Shared Function ReadTable(ByVal connString As String, ByVal tableName As String) As DataTable
        Dim stored As New DataTable(tableName)
        stored.ReadXml(TablePath(connString, tableName))
        Return stored
    End Function

    Private Shared Sub WriteTable(ByVal stored As DataTable, ByVal connString As String)
        stored.AcceptChanges()
        stored.WriteXml(TablePath(connString, stored.TableName), XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Makes sure the table exists with these columns, adding the ones it lacks.
    ''' </summary>
    Friend Shared Function BDFValidateTable(ByVal connString As String, ByVal tableName As String, ByVal fieldNames As String, ByVal fieldTypes As String, ByVal createTable As Boolean) As Boolean
        Try
            Dim wanted As DataTable = CreateEmptyTable(fieldNames, fieldTypes, tableName)
            If Not File.Exists(TablePath(connString, tableName)) Then
                If Not createTable Then Return False
                WriteTable(wanted, connString)
                Return True
            End If
            Dim stored As DataTable = ReadTable(connString, tableName)
            Dim changed As Boolean = False
            For Each col As DataColumn In wanted.Columns
                If Not stored.Columns.Contains(col.ColumnName) Then
                    stored.Columns.Add(col.ColumnName, col.DataType)
                    changed = True
                End If
            Next
            If changed Then WriteTable(stored, connString)
            Return True
        Catch ex As Exception
            gLogs.WriteToLog(ex, False, tableName)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the rows that pass the filter, in the sort order, as added (not yet accepted) rows of a
    ''' new table with just the named columns. Returns Nothing on failure.
    ''' </summary>
    Friend Shared Function BDFReadData(ByVal connString As String, ByVal tableName As String, ByVal fieldNames As String, ByVal fieldTypes As String,
                                       Optional ByVal showMessage As Boolean = False, Optional ByVal dataFilter As String = "", Optional ByVal dataSort As String = "") As DataTable
        Try
            Dim result As DataTable = CreateEmptyTable(fieldNames, fieldTypes, tableName)
            Dim stored As DataTable = ReadTable(connString, tableName)
            For Each storedRow As DataRow In stored.Select(dataFilter, dataSort)
                Dim newRow As DataRow = result.NewRow
                CopyValues(storedRow, newRow)
                result.Rows.Add(newRow)
            Next
            Return result
        Catch ex As Exception
            gLogs.WriteToLog(ex, showMessage, tableName)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Inserts the row, or updates the stored row with the same KeyID. Returns 1 when saved and -1
    ''' on failure.
    ''' </summary>
    Friend Shared Function BDFSaveDataRow(ByVal dataRow As DataRow, ByVal connString As String, ByVal tableName As String, ByVal fieldNames As String, ByVal fieldTypes As String) As Integer
        Try
            If Not BDFValidateTable(connString, tableName, fieldNames, fieldTypes, True) Then Return -1
            Dim stored As DataTable = ReadTable(connString, tableName)
            Dim key As String = dataRow.Item(KEY_FIELD).ToString
            Dim found As DataRow() = RowsWithKey(stored, key)
            Dim target As DataRow
            If found.Length > 0 Then
                target = found(0)
            Else
                target = stored.NewRow
            End If
            CopyValues(dataRow, target)
            If found.Length = 0 Then stored.Rows.Add(target)
            WriteTable(stored, connString)
            Return 1
        Catch ex As Exception
            gLogs.WriteToLog(ex, False, tableName)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes the rows the query selects or, with an empty query, the row whose KeyID is the key.
    ''' Returns the count deleted, or -1 on failure.
    ''' </summary>
    Friend Shared Function BDFDeleteByQueryOrKey(ByVal connString As String, ByVal tableName As String, ByVal deleteQuery As String, ByVal keyValue As String, Optional ByVal showMessage As Boolean = False) As Integer
        Try
            Dim stored As DataTable = ReadTable(connString, tableName)
            Dim found As DataRow() = If(deleteQuery.Length = 0, RowsWithKey(stored, keyValue), stored.Select(deleteQuery))
            For Each r As DataRow In found
                r.Delete()
            Next
            WriteTable(stored, connString)
            Return found.Length
        Catch ex As Exception
            gLogs.WriteToLog(ex, showMessage, tableName)
            Return -1
        End Try
    End Function

    Private Shared Function RowsWithKey(ByVal stored As DataTable, ByVal keyValue As String) As DataRow()
        Dim found As New List(Of DataRow)
        For Each r As DataRow In stored.Rows
            If r.Item(KEY_FIELD).ToString = keyValue Then found.Add(r)
        Next
        Return found.ToArray
    End Function

    Friend Shared Function CreateEmptyTable(ByVal fieldNames As String, ByVal fieldTypes As String, ByVal tableName As String, Optional ByVal showMessage As Boolean = False) As DataTable
        Return CreateEmptyTable(fieldNames.Split("|"c), fieldTypes.Split("|"c), tableName, showMessage)
    End Function

    ''' <summary>
    ''' A table with one column for each name, typed through TranslateCustomTypeToSystem.
    ''' </summary>
    Friend Shared Function CreateEmptyTable(ByVal fieldNames As String(), ByVal fieldTypes As String(), ByVal tableName As String, Optional ByVal showMessage As Boolean = False) As DataTable
        Try
            Dim result As New DataTable(tableName)
            For i As Integer = 0 To fieldNames.GetUpperBound(0)
                Dim sysType As String = gUtils.TranslateCustomTypeToSystem(fieldTypes(i))
                result.Columns.Add(fieldNames(i), Type.GetType(sysType, True, True))
            Next
            Return result
        Catch ex As Exception
            gLogs.WriteToLog(ex, showMessage, tableName)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies each column the target has from the source row when the source has it too. Text
    ''' reads "" for an empty value; other types stay empty when the value does not convert.
    ''' </summary>
    Private Shared Sub CopyValues(ByVal source As DataRow, ByVal target As DataRow)
        For Each col As DataColumn In target.Table.Columns
            If source.Table.Columns.Contains(col.ColumnName) Then
                Dim value As Object = source.Item(col.ColumnName)
                If col.DataType Is GetType(String) Then
                    target.Item(col) = If(IsDBNull(value), "", value.ToString)
                ElseIf IsDBNull(value) OrElse value.ToString.Length = 0 Then
                    target.Item(col) = DBNull.Value
                Else
                    Try
                        target.Item(col) = Convert.ChangeType(value, col.DataType)
                    Catch ex As Exception
                        target.Item(col) = DBNull.Value
                    End Try
                End If
            End If
        Next
    End Sub

End Class
