Imports PdfSharp.Pdf

''' <summary>
''' Each test builds its own input, runs the code under test once, and checks the result field by
''' field.
''' </summary>
Public Class BuildTests

    <Fact>
    Public Sub PDFMergeJoinsEveryPageInListOrder()
        ' A new randomly named folder under the temp path keeps the fixed names 0.pdf, 1.pdf and
        ' merged.pdf apart from those of other runs.
        Dim dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        System.IO.Directory.CreateDirectory(dir)
        Dim files As New List(Of String)
        ' Two source files, the first with pages 100 and 200 points wide and the second with one
        ' page of 300; pages differ only by width, so the expected 100, 200, 300 checks both file
        ' order and page order within a file.
        For Each widths In {({100, 200}), ({300})}
            Using doc As New PdfDocument()
                For Each w In widths
                    doc.AddPage().Width = PdfSharp.Drawing.XUnit.FromPoint(w)
                Next
                ' files.Count is read before Add, so the files are named 0.pdf and then 1.pdf.
                files.Add(System.IO.Path.Combine(dir, files.Count & ".pdf"))
                doc.Save(files.Last)
            End Using
        Next
        Dim output As String = System.IO.Path.Combine(dir, "merged.pdf")

        PDFMerge.MergePdfFiles(files, output)

        Using merged = PdfSharp.Pdf.IO.PdfReader.Open(output, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            ' Widths are rounded to whole points before they are compared with the widths set
            ' above.
            Assert.Equal({100.0, 200.0, 300.0}, merged.Pages.Cast(Of PdfPage).Select(Function(p) Math.Round(p.Width.Point)).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub StationMessagesSurviveTheirRoundTrip()
        ' The three flags differ (False, True, True), so a swap between them would fail the check
        ' after the round trip.
        Dim sent As New StatusObject("WAITING SCAN", "1234567", Color.Yellow, Color.Black, False, True, True, "Item", "Open Cart Stop")
        Dim read As New StatusObject(sent.ToString)
        Assert.Equal({"WAITING SCAN", "1234567", "Item", "Open Cart Stop"}, {read.Status, read.SAPNumber, read.FocusOn, read.CartStopText})
        Assert.Equal({Color.Yellow, Color.Black}, {read.BackColor, read.ForColor})
        Assert.Equal({False, True, True}, {read.PartScanEnabled, read.BadgeScanEnabled, read.ItemScanEnabled})

        ' The last field is empty, so the round trip must also keep an empty trailing value.
        Dim action As New ActionObject(New ActionObject("PART SCAN", "65001", "3", "42", "B7", "").ToString)
        Assert.Equal({"PART SCAN", "65001", "3", "42", "B7", ""}, {action.Action, action.Port, action.StationID, action.PartScanData, action.BadgeScanData, action.ItemScanData})
    End Sub

End Class
