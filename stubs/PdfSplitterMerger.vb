' Stand-in for the outside PDF library that gPDFUtils uses (PdfSplitterMerger, PdfFile), which no
' registry serves. Only the members gPDFUtils calls; the reading and writing is PDFsharp's.
Imports System.IO
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

''' <summary>
''' Collects pages from input PDF streams and writes them, in the order added, to the output stream.
''' </summary>
Friend Class PdfSplitterMerger
    Private ReadOnly _output As Stream
    Private ReadOnly _merged As New PdfDocument

    Friend Sub New(ByVal outputStream As Stream)
        _output = outputStream
    End Sub

    ''' <summary>
    ''' Adds the pages at these 0-based indexes of the input, in this order; the input is closed.
    ''' </summary>
    Friend Sub Add(ByVal inputStream As Stream, ByVal pageIndexes As Integer())
        Try
            If pageIndexes.Length = 0 Then Exit Sub
            Using input As PdfDocument = PdfReader.Open(inputStream, PdfDocumentOpenMode.Import)
                For Each index As Integer In pageIndexes
                    _merged.AddPage(input.Pages(index))
                Next
            End Using
        Finally
            inputStream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the whole merged file and closes the output.
    ''' </summary>
    Friend Sub Finish()
        Try
            _merged.Save(_output, False)
        Finally
            _output.Close()
        End Try
    End Sub
End Class

''' <summary>
''' Reads a PDF stream's page count.
''' </summary>
Friend Class PdfFile
    Private ReadOnly _input As Stream

    Friend Sub New(ByVal inputStream As Stream)
        _input = inputStream
    End Sub

    Friend Property PageCount As Integer

    Friend Sub Load()
        Try
            Using document As PdfDocument = PdfReader.Open(_input, PdfDocumentOpenMode.Import)
                PageCount = document.PageCount
            End Using
        Finally
            _input.Close()
        End Try
    End Sub
End Class
