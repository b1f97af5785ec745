' Stand-in for Word (ProgId Word.Application) with only the members dlgTextSearch and
' gUtils.WordExists call: it opens .docx (DocumentFormat.OpenXml), .pdf (PdfPig) and .rtf (a
' RichTextBox) files and gives their text, one paragraph or line per vbCr as Word does.
Imports System.IO
Imports System.Runtime.InteropServices
Imports DocumentFormat.OpenXml.Packaging
Imports Wp = DocumentFormat.OpenXml.Wordprocessing

<ProgId("Word.Application")>
Public Class WordApplication
    ''' <summary>
    ''' These settings are only stored and change nothing here. Quit and Close below also do
    ''' nothing.
    ''' </summary>
    Public Property ScreenUpdating As Boolean = True
    Public Property Visible As Boolean = False
    Public Property WindowState As Integer = 0
    Public Property Top As Integer = 0
    Public ReadOnly Property Documents As New WordDocuments

    Public ReadOnly Property Application As WordApplication
        Get
            Return Me
        End Get
    End Property

    Public Sub Quit()
    End Sub
End Class

Public Class WordDocuments
    ''' <summary>
    ''' Only .docx, .pdf and .rtf files open here, and any other extension throws. Every optional
    ''' argument is ignored, where Word would honour them.
    ''' </summary>
    Public Function Open(ByVal FileName As String, Optional ByVal ConfirmConversions As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing,
                         Optional ByVal AddToRecentFiles As Object = Nothing, Optional ByVal PasswordDocument As Object = Nothing,
                         Optional ByVal PasswordTemplate As Object = Nothing, Optional ByVal Revert As Object = Nothing,
                         Optional ByVal WritePasswordDocument As Object = Nothing, Optional ByVal WritePasswordTemplate As Object = Nothing,
                         Optional ByVal Format As Object = Nothing, Optional ByVal XMLTransform As Object = Nothing) As WordDocument
        Return New WordDocument(FileName)
    End Function
End Class

''' <summary>
''' An open document: its paragraphs, and its tables as lists of rows of cell texts.
''' </summary>
Public Class WordDocument
    Private ReadOnly _blocks As New List(Of Object)

    Friend Sub New(ByVal filePath As String)
        Select Case Path.GetExtension(filePath).ToLower
            Case ".docx"
                Using document As WordprocessingDocument = WordprocessingDocument.Open(filePath, False)
                    For Each block As DocumentFormat.OpenXml.OpenXmlElement In document.MainDocumentPart.Document.Body.ChildElements
                        If TypeOf block Is Wp.Paragraph Then
                            _blocks.Add(block.InnerText)
                        ElseIf TypeOf block Is Wp.Table Then
                            _blocks.Add(New WordTable(block.Elements(Of Wp.TableRow).Select(Function(r) r.Elements(Of Wp.TableCell).Select(Function(c) c.InnerText).ToList).ToList))
                        End If
                    Next
                End Using
            Case ".pdf"
                Using document As UglyToad.PdfPig.PdfDocument = UglyToad.PdfPig.PdfDocument.Open(filePath)
                    For Each page As UglyToad.PdfPig.Content.Page In document.GetPages
                        _blocks.AddRange(UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor.ContentOrderTextExtractor.GetText(page).Split({vbCrLf, vbLf}, StringSplitOptions.None))
                    Next
                End Using
            Case ".rtf"
                Using reader As New RichTextBox
                    reader.Rtf = File.ReadAllText(filePath)
                    _blocks.AddRange(reader.Lines)
                End Using
            Case Else
                Throw New NotSupportedException("This Word stand-in cannot read " & Path.GetFileName(filePath))
        End Select
    End Sub

    Public ReadOnly Property Tables As WordTables
        Get
            Return New WordTables(_blocks.OfType(Of WordTable).ToList)
        End Get
    End Property

    Public ReadOnly Property Content As WordRange
        Get
            Return New WordRange(String.Join(vbCr, _blocks.Select(Function(b) b.ToString)))
        End Get
    End Property

    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
    End Sub
End Class

Public Class WordTables
    Private ReadOnly _tables As List(Of WordTable)

    Friend Sub New(ByVal tables As List(Of WordTable))
        _tables = tables
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return _tables.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As WordTable
        Get
            Return _tables(Index - 1)
        End Get
    End Property
End Class

''' <summary>
''' A table reads as one line per row, its cells ended by tabs, until ConvertToText joins them with
''' the separator.
''' </summary>
Public Class WordTable
    Private ReadOnly _rows As List(Of List(Of String))
    Private _separator As String = vbTab

    Friend Sub New(ByVal rows As List(Of List(Of String)))
        _rows = rows
    End Sub

    ''' <summary>
    ''' Word also accepts a WdTableFieldSeparator constant here. This stub turns any value into its
    ''' text, so a constant becomes digits. The converted table also stays in Tables, whereas Word
    ''' removes it.
    ''' </summary>
    Public Sub ConvertToText(Optional ByVal Separator As Object = Nothing, Optional ByVal NestedTables As Object = Nothing)
        _separator = If(Separator, vbTab).ToString
    End Sub

    Public Overrides Function ToString() As String
        Return String.Join(vbCr, _rows.Select(Function(cells) String.Join(_separator, cells)))
    End Function
End Class

Public Class WordRange
    Public ReadOnly Property Text As String

    Friend Sub New(ByVal rangeText As String)
        Text = rangeText
    End Sub
End Class
