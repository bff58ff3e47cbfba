''' <summary>Production > Main, main tab: SAP label scans, production records and build labels.</summary>
Public Class ProductionTests

    ''' <summary>
    ''' One shared Random serves every SAP number made in this class.
    ''' </summary>
    Private Shared ReadOnly random As New Random

    ' A new part with a 7-character SAP number no other part uses.
    Private Shared Function NewPart() As Tuple(Of String, Long)
        Dim sap As String
        Do
            ' "6" plus six digits gives 7 characters, e.g. 42 becomes "6000042". The loop retries
            ' while that number is already in Parts.
            sap = "6" & random.Next(0, 1000000).ToString("000000")
        Loop While Db.Scalar("SELECT COUNT(*) FROM Parts WHERE SAPNumber=@p0", sap) <> 0
        ' scope_identity in the same batch returns the new part's ID. The LF and FN prefixes let
        ' the label test find these numbers.
        Dim id = Db.Scalar("INSERT INTO Parts (SAPNumber,LessFinishPartNumber,FinishPartNumber,ColorCode,Color) VALUES (@p0,@p1,@p2,'BK','Black');SELECT scope_identity();", sap, "LF" & sap, "FN" & sap)
        Return Tuple.Create(sap, CLng(id))
    End Function

    ' Logs in as admin, opens Production > Main and points the label printer at a new empty file.
    Private Shared Function OpenMain() As String
        ' GetTempFileName creates an empty file, so a test can read it back as "" when nothing
        ' printed.
        Dim printer = System.IO.Path.GetTempFileName()
        ' The printer is set before Main opens, so printing goes to this file.
        Global.TelviTix.My.MySettings.Default.LabelPrinter = printer
        LoginAs("admin", "admin")
        Ui.Run(Sub() Mdi.MainToolStripMenuItem.PerformClick())
        Assert.True(Ui.Get(Function() Forms.Main.Visible AndAlso Forms.IO.Visible))
        Return printer
    End Function

    Private Shared Function LogRows(ByVal barcode As String) As DataTable
        ' ORDER BY ID lists the log rows in the order the scans were made.
        Return Db.Query("SELECT * FROM LogMain WHERE SAPBarcode=@p0 ORDER BY ID", barcode)
    End Function

    <Fact>
    Public Sub ScanCreatesProductionRecordsAndPrintsBuildLabels()
        Dim part = NewPart()
        Dim printer = OpenMain()
        ' The label is the SAP number followed by a 4-digit quantity; "0003" means 3.
        Dim label = part.Item1 & "0003"

        Ui.Run(Sub() Ui.Scan(Forms.Main.txtSAPBC, label))
        Assert.Empty(Ui.Messages)

        ' Single also proves that exactly one LogMain row was written.
        Dim log = LogRows(label).Rows.Cast(Of DataRow).Single
        Assert.Equal({CStr(part.Item2), part.Item1, "3", "", "admin"}, {CStr(log("PartID")), CStr(log("PartName")), CStr(log("Quantity")), CStr(log("ErrorMsg")), CStr(log("EnteredBy"))})

        Dim prod = Db.Query("SELECT ID,PartID,MainLogID,BatchNumber,BatchTotal,EnteredBy FROM Production WHERE MainLogID=@p0 ORDER BY ID", log("ID"))
        ' One production row is made per label, numbered 1 to 3 in ID order.
        Assert.Equal({"1", "2", "3"}, prod.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("BatchNumber"))).ToArray)
        For Each r As DataRow In prod.Rows
            Assert.Equal({CStr(part.Item2), "3", "admin"}, {CStr(r("PartID")), CStr(r("BatchTotal")), CStr(r("EnteredBy"))})
        Next

        Dim printed = System.IO.File.ReadAllText(printer)
        ' Each label ends with ZPL's ^XZ. RemoveEmptyEntries drops the empty piece left after the
        ' last one.
        Dim labels = printed.Split({"^XZ"}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(3, labels.Length)
        Assert.DoesNotContain("#", printed)
        For x = 0 To 2
            Dim serial = CStr(prod.Rows(x)("ID")).PadLeft(10, "0"c)
            Assert.Contains("^FDSAP: " & part.Item1 & "^FS", labels(x))
            Assert.Contains("Less Finish: LF" & part.Item1 & "  Finish: FN" & part.Item1, labels(x))
            Assert.Contains("Color: BK Black", labels(x))
            ' Each label is expected to show the batch position, e.g. "2 of 3" on the second.
            Assert.Contains("Serial: " & serial & "  " & (x + 1) & " of 3", labels(x))
            Assert.Contains("by admin", labels(x))
        Next

        ' Today's grid shows the scan first, and the counts follow today's log.
        Dim today = Db.Query("SELECT COUNT(*), SUM(Quantity) FROM LogMain WHERE CAST(LogDate AS DATE)=CAST(GETDATE() AS DATE)").Rows(0)
        ' Column 0 holds the log ID and column 5 the scanned barcode. Both scan boxes are expected
        ' cleared after the scan.
        Assert.Equal({CStr(log("ID")), label, CStr(today(0)), CStr(today(1)), "", ""},
                     Ui.Get(Function() {CStr(Forms.Main.dgMain.Rows(0).Cells(0).Value), CStr(Forms.Main.dgMain.Rows(0).Cells(5).Value),
                                        Forms.Main.txtMainOrdersScanned.Text, Forms.Main.txtMainLabelCount.Text, Forms.Main.txtSAPBC.Text, Forms.Main.txtScanBadge.Text}))
    End Sub

    <Fact>
    Public Sub BadScansAreShownAndLoggedAndMakeNoProduction()
        Dim part = NewPart()
        Dim unknown As String
        Do
            ' A "7"-prefixed number not found in Parts gives a SAP that is surely unknown.
            unknown = "7" & random.Next(0, 1000000).ToString("000000")
        Loop While Db.Scalar("SELECT COUNT(*) FROM Parts WHERE SAPNumber=@p0", unknown) <> 0
        Dim printer = OpenMain()

        ' The three cases are a 3-digit quantity (a barcode one character short), an unknown SAP
        ' number, and a quantity of zero.
        For Each c In {Tuple.Create(part.Item1 & "002", "Invalid Scanned Data"),
                       Tuple.Create(unknown & "0002", "SAP Part Not Found"),
                       Tuple.Create(part.Item1 & "0000", "Invalid Quantity")}
            Ui.Run(Sub() Ui.Scan(Forms.Main.txtSAPBC, c.Item1))
            Assert.Equal(c.Item2, Ui.Messages.Single)
            Dim log = LogRows(c.Item1).Rows.Cast(Of DataRow).Single
            Assert.Equal(c.Item2, CStr(log("ErrorMsg")))
            ' Each failed scan is logged but builds no production.
            Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM Production WHERE MainLogID=@p0", log("ID"))))
            ' Grid column 6 shows the error of the newest log row.
            Assert.Equal({CStr(log("ID")), c.Item2, ""}, Ui.Get(Function() {CStr(Forms.Main.dgMain.Rows(0).Cells(0).Value), CStr(Forms.Main.dgMain.Rows(0).Cells(6).Value), Forms.Main.txtSAPBC.Text}))
        Next
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM Production WHERE PartID=@p0", part.Item2)))
        Assert.Equal("", System.IO.File.ReadAllText(printer))
    End Sub

    <Fact>
    Public Sub QuantityAboveLabelQtyAsksFirst()
        Dim part = NewPart()
        Dim printer = OpenMain()
        ' One above the company threshold, e.g. 10 gives 11 and the label ends in "0011".
        Dim qty = CInt(Ui.Get(Function() Mdi.LABELPRINTQTYTHRESHOLD)) + 1
        Dim label = part.Item1 & qty.ToString("0000")

        ' Answering No to the prompt still logs the scan but builds and prints nothing.
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtSAPBC, label), DialogResult.No)
        Assert.Contains("The Label Qty of " & qty & " is greater than the recommended run quantity", Ui.Messages.Single)
        Assert.Equal(1, LogRows(label).Rows.Count)
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM Production WHERE PartID=@p0", part.Item2)))
        Assert.Equal("", System.IO.File.ReadAllText(printer))

        ' A second scan of the same label answered Yes builds qty records.
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtSAPBC, label), DialogResult.Yes)
        Assert.Equal(qty, CInt(Db.Scalar("SELECT COUNT(*) FROM Production WHERE PartID=@p0 AND BatchTotal=@p1", part.Item2, CStr(qty))))
        Assert.Contains(qty & " of " & qty, System.IO.File.ReadAllText(printer))
    End Sub

    ' Company Setup's badge box, saved; Main and IO are closed and Main reopened to take it up.
    Private Shared Sub RequireBadge(ByVal required As Boolean)
        Line.RequireBadge(required)
        ' The badge box is enabled exactly when badges are required.
        Assert.Equal(required, Ui.Get(Function() Forms.Main.txtScanBadge.Enabled))
    End Sub

    <Fact>
    Public Sub ScanWithoutRequiredBadgeWaitsForTheBadge()
        Dim part = NewPart()
        Dim printer = OpenMain()
        Dim label = part.Item1 & "0001"
        RequireBadge(True)
        Try
            Ui.Run(Sub()
                       ' Focus starts in the SAP box, so the move to the badge box can be seen.
                       Forms.Main.txtSAPBC.Focus()
                       Ui.Scan(Forms.Main.txtSAPBC, label)
                   End Sub)
            Assert.Empty(Ui.Messages)
            Assert.True(Ui.Get(Function() Forms.Main.ActiveControl Is Forms.Main.txtScanBadge))
            ' Nothing is logged until the badge arrives.
            Assert.Equal(0, LogRows(label).Rows.Count)

            Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBadge, "BADGE42"))
            ' The pending scan is then logged together with the badge.
            Assert.Equal("BADGE42", CStr(LogRows(label).Rows.Cast(Of DataRow).Single()("BadgeScan")))
            Assert.Contains("1 of 1", System.IO.File.ReadAllText(printer))
        Finally
            ' Badges are switched off again even if an assertion fails, so later tests run without
            ' them.
            RequireBadge(False)
        End Try
    End Sub

End Class
