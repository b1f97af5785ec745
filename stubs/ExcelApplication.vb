' Stand-in for Excel (ProgId Excel.Application) with only the members that dlgTextSearch and gExcel
' call. Workbooks are read and written as .xlsx files by ClosedXML.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

<ProgId("Excel.Application")>
Public Class ExcelApplication
    Public Property DisplayAlerts As Boolean = True
    Public Property ScreenUpdating As Boolean = True
    Public Property Visible As Boolean = False
    Public Property AskToUpdateLinks As Boolean = True
    Public ReadOnly Property Workbooks As New ExcelWorkbooks

    ''' <summary>
    ''' This stub's Quit does nothing, while Excel's Quit shuts the application down.
    ''' </summary>
    Public Sub Quit()
    End Sub
End Class

Public Class ExcelWorkbooks
    Public Function Open(ByVal Filename As String) As ExcelWorkbook
        Return New ExcelWorkbook(New XLWorkbook(Filename))
    End Function

    Public Function Add() As ExcelWorkbook
        Dim book As New XLWorkbook
        book.AddWorksheet("Sheet1")
        Return New ExcelWorkbook(book)
    End Function
End Class

Public Class ExcelWorkbook
    Private ReadOnly _book As XLWorkbook

    Friend Sub New(ByVal book As XLWorkbook)
        _book = book
    End Sub

    Public ReadOnly Property Worksheets As ExcelSheets
        Get
            Return New ExcelSheets(_book)
        End Get
    End Property

    Public Sub SaveAs(ByVal Filename As String)
        _book.SaveAs(Filename)
    End Sub

    Public Sub Close(Optional ByVal SaveChanges As Boolean = False)
        If SaveChanges Then _book.Save()
        _book.Dispose()
    End Sub
End Class

Public Class ExcelSheets
    Private ReadOnly _book As XLWorkbook

    Friend Sub New(ByVal book As XLWorkbook)
        _book = book
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return _book.Worksheets.Count
        End Get
    End Property

    ''' <summary>
    ''' A sheet by its 1-based position or by its name.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As ExcelWorksheet
        Get
            If TypeOf Index Is String Then Return New ExcelWorksheet(_book.Worksheet(CStr(Index)))
            Return New ExcelWorksheet(_book.Worksheet(CInt(Index)))
        End Get
    End Property
End Class

Public Class ExcelWorksheet
    Private ReadOnly _sheet As IXLWorksheet

    Friend Sub New(ByVal sheet As IXLWorksheet)
        _sheet = sheet
    End Sub

    Public Property Name As String
        Get
            Return _sheet.Name
        End Get
        Set(ByVal value As String)
            _sheet.Name = value
        End Set
    End Property

    Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As ExcelRange
        Get
            Return New ExcelRange(_sheet.Cell(RowIndex, ColumnIndex).AsRange)
        End Get
    End Property

    ''' <summary>
    ''' The range from the first to the last used cell; Nothing on an empty sheet.
    ''' </summary>
    Public ReadOnly Property UsedRange As ExcelRange
        Get
            Dim used As IXLRange = _sheet.RangeUsed
            If used Is Nothing Then Return Nothing
            Return New ExcelRange(used)
        End Get
    End Property
End Class

Public Class ExcelCount
    Public ReadOnly Property Count As Integer

    Friend Sub New(ByVal value As Integer)
        Count = value
    End Sub
End Class

Public Class ExcelRange
    Private ReadOnly _range As IXLRange

    Friend Sub New(ByVal range As IXLRange)
        _range = range
    End Sub

    Public ReadOnly Property Cells As ExcelRange
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Rows As ExcelCount
        Get
            Return New ExcelCount(_range.RowCount)
        End Get
    End Property

    Public ReadOnly Property Columns As ExcelCount
        Get
            Return New ExcelCount(_range.ColumnCount)
        End Get
    End Property

    ''' <summary>
    ''' This stub's Select is empty, while Excel selects the range.
    ''' </summary>
    Public Sub [Select]()
    End Sub

    ''' <summary>
    ''' Each merged area becomes single cells again; its value stays in its first cell.
    ''' </summary>
    Public Sub UnMerge()
        For Each merged As IXLRange In _range.Worksheet.MergedRanges.ToList
            If merged.Intersects(_range) Then merged.Unmerge()
        Next
    End Sub

    ''' <summary>
    ''' Reads the range as a 0-based (row, column) array, Nothing for a blank cell; a value set is
    ''' written into every cell of the range.
    ''' </summary>
    Public Property Value(Optional ByVal RangeValueDataType As Object = Nothing) As Object
        Get
            ' This stub ignores RangeValueDataType and always returns a 0-based two-dimensional
            ' array. Excel returns a 1-based array for a range of several cells and a single value
            ' for one cell.
            Dim values(_range.RowCount - 1, _range.ColumnCount - 1) As Object
            For r As Integer = 1 To _range.RowCount
                For c As Integer = 1 To _range.ColumnCount
                    Dim cellValue As XLCellValue = _range.Cell(r, c).Value
                    If cellValue.IsBlank Then
                        values(r - 1, c - 1) = Nothing
                    ElseIf cellValue.IsNumber Then
                        values(r - 1, c - 1) = cellValue.GetNumber
                    ElseIf cellValue.IsDateTime Then
                        values(r - 1, c - 1) = cellValue.GetDateTime
                    ElseIf cellValue.IsBoolean Then
                        values(r - 1, c - 1) = cellValue.GetBoolean
                    Else
                        values(r - 1, c - 1) = cellValue.ToString
                    End If
                Next
            Next
            Return values
        End Get
        Set(ByVal newValue As Object)
            For Each cell As IXLCell In _range.Cells
                cell.Value = XLCellValue.FromObject(newValue)
            Next
        End Set
    End Property
End Class
