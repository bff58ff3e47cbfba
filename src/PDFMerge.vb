Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

''' <summary>
''' Joins PDF files into one: every page of each file, in list order.
''' </summary>
Public Class PDFMerge

    Public Shared Sub MergePdfFiles(ByVal files As List(Of String), ByVal outputPath As String)
        Using output As New PdfDocument()
            For Each f As String In files
                Using input As PdfDocument = PdfReader.Open(f, PdfDocumentOpenMode.Import)
                    For Each page As PdfPage In input.Pages
                        output.AddPage(page)
                    Next
                End Using
            Next
            output.Save(outputPath)
        End Using
    End Sub

End Class
