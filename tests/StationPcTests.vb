''' <summary>
''' Station PCs: the Work Instruction Viewer, as station AS4 (ID 4), talks to Production > Main
''' over UDP through ClientCommunication and ServerCommunication, both in this process. The viewer
''' calls LoadDoc (which never returns under Mono) when a status names another part than the one
''' it shows, so its part number is set to Main's in the same UI turn as anything that could change
''' either, and the viewer is closed before AS4 goes back to NO PART.
''' </summary>
Public Class StationPcTests

    Private Shared ReadOnly WaitingReply As Reflection.FieldInfo = GetType(Global.TelviTix.WorkInstructionViewer).GetField("WaitingResponseFromServer", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

    ''' <summary>Opens Work Instructions > Work Instruction Viewer as the given station; at AS4 it
    ''' shows Main's AS4 part from the start, set in the same UI turn as it opens.</summary>
    Private Sub OpenViewer(Optional ByVal station As String = "4")
        Global.TelviTix.My.MySettings.Default.WorkStationID = station
        Ui.Run(Sub()
                   Mdi.WorkInstructionViewerToolStripMenuItem.PerformClick()
                   If station = "4" Then Forms.WorkInstructionViewer.txtSAPNumberAS1.Text = Forms.Main.txtSAPNumberAS4.Text
               End Sub)
    End Sub

    ''' <summary>Runs action on the UI thread once the viewer has no poll awaiting its reply, so no
    ''' reply Main made before action reaches the viewer after it.</summary>
    Private Sub WhenIdle(ByVal action As Action(Of Global.TelviTix.WorkInstructionViewer))
        Assert.True(Ui.WaitFor(Function()
                                   Dim v = Forms.WorkInstructionViewer
                                   If CBool(WaitingReply.GetValue(v)) Then Return False
                                   action(v)
                                   Return True
                               End Function))
    End Sub

    Private Sub CloseViewer()
        WhenIdle(Sub(v) v.Close())
        Global.TelviTix.My.MySettings.Default.WorkStationID = ""
    End Sub

    Private Function Viewer(Of T)(ByVal f As Func(Of Global.TelviTix.WorkInstructionViewer, T)) As T
        Return Ui.Get(Function() f(Forms.WorkInstructionViewer))
    End Function

    Private Function ViewerShows(ByVal status As String) As Boolean
        Return Ui.WaitFor(Function() Forms.WorkInstructionViewer.lblStatusAS1.Text = status)
    End Function

    ''' <summary>A part built on the Main tab, done at AS3, scanned in at AS4 on Main. With a pick
    ''' item it waits for the pick; it returns its Production ID.</summary>
    Private Function LoadAS4(ByRef sap As String, ByVal pick As Boolean, Optional ByVal scan As Boolean = False) As Long
        Dim partID = Line.NewPart(sap)
        If pick Then Line.AddStationItem(partID, 4, Line.NewItem("GM-" & sap), True, scan)
        Dim id = Line.Build(sap, 1).Single
        Db.Query("UPDATE Production SET StationComplete3=1 WHERE ID=@p0", id)
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS4, CStr(id)))
        Return id
    End Function

    ''' <summary>Lets the cart leave AS4 as on the line (stop open, cart clear input on), which
    ''' takes the station back to NO PART; Main then closes the stop again.</summary>
    Private Sub ClearAS4()
        Ui.Run(Sub() Forms.IO.WriteOutput("401", False))
        Line.SetInput("402", True)
        Assert.True(Ui.WaitFor(Function() Line.Output("401") = "True" AndAlso Forms.Main.lblStatusAS4.Text = "NO PART"))
        Line.SetInput("402", False)
    End Sub

    <Fact>
    Public Sub GetStatusShowsTheStationAsMainReportsIt()
        Line.OpenMain()
        Dim sap As String = Nothing
        LoadAS4(sap, True)
        OpenViewer()
        Try
            Assert.True(ViewerShows("WAITING PICK"))
            Assert.Equal({sap, "Color [Yellow]", "Color [Black]", "False", "False", "True", "Open Cart Stop"},
                         Viewer(Function(v) {v.txtSAPNumberAS1.Text, v.lblStatusAS1.BackColor.ToString, v.lblStatusAS1.ForeColor.ToString,
                                             CStr(v.txtScanPart.Enabled), CStr(v.txtScanBadge.Enabled), CStr(v.txtScanItem.Enabled), v.btnReleaseCarriage.Text}))
        Finally
            CloseViewer()
            ClearAS4()
        End Try
    End Sub

    <Fact>
    Public Sub PartScanRunsTheStationScanWithTheViewersBadge()
        Line.OpenMain()
        Dim sap As String = Nothing
        Line.NewPart(sap)
        Dim id = Line.Build(sap, 1).Single
        Db.Query("UPDATE Production SET StationComplete3=1 WHERE ID=@p0", id)
        Line.RequireBadge(True)
        Try
            OpenViewer()
            Assert.True(Ui.WaitFor(Function() Forms.WorkInstructionViewer.lblStatusAS1.Text = "NO PART" AndAlso Forms.WorkInstructionViewer.txtScanBadge.Enabled))
            ' Polls pause while Main takes the scan and resume once the viewer shows the part Main
            ' then has, so no status names another part than the viewer's.
            WhenIdle(Sub(v)
                         v.Timer3.Enabled = False
                         v.txtScanBadge.Text = "B-" & sap
                         Ui.Scan(v.txtScanPart, CStr(id))
                     End Sub)
            Dim loaded = Ui.WaitFor(Function() Forms.Main.txtSAPNumberAS4.Text = sap)
            Ui.Run(Sub()
                       Forms.WorkInstructionViewer.txtSAPNumberAS1.Text = Forms.Main.txtSAPNumberAS4.Text
                       Forms.WorkInstructionViewer.Timer3.Enabled = True
                   End Sub)
            Assert.True(loaded)
            Assert.True(ViewerShows("PART COMPLETE"))
            Assert.Equal("Color [Green]", Viewer(Function(v) v.lblStatusAS1.BackColor.ToString))
            Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM LogStationScan WHERE StationID=4 AND BCScan=@p0 AND BadgeScan=@p1", CStr(id), "B-" & sap)))
            Assert.True(CBool(Db.Scalar("SELECT StationComplete4 FROM Production WHERE ID=@p0", id)))
        Finally
            CloseViewer()
            Line.RequireBadge(False)
        End Try
    End Sub

    <Fact>
    Public Sub ItemScanRunsTheStationItemScan()
        Line.OpenMain()
        Dim sap As String = Nothing
        Dim id = LoadAS4(sap, True, True)
        Line.SetInput("410", True)
        Assert.True(Ui.WaitFor(Function() Forms.Main.lblStatusAS4.Text = "WAITING SCAN"))
        Line.SetInput("410", False)
        OpenViewer()
        Try
            Assert.True(ViewerShows("WAITING SCAN"))
            Ui.Run(Sub() Ui.Scan(Forms.WorkInstructionViewer.txtScanItem, "GM-" & sap))
            Assert.True(ViewerShows("PART COMPLETE"))
            Assert.Equal("GM-" & sap, CStr(Db.Scalar("SELECT ScanData FROM ProductionDetail WHERE ProductionID=@p0 AND StationID=4 AND Scan=1", id)))
            Assert.True(CBool(Db.Scalar("SELECT StationComplete4 FROM Production WHERE ID=@p0", id)))
        Finally
            CloseViewer()
            ClearAS4()
        End Try
    End Sub

    <Fact>
    Public Sub FaultResetClearsTheStationFault()
        Line.OpenMain()
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS4, "987654321"))
        OpenViewer()
        Try
            Assert.True(ViewerShows("PART BARCODE SCANNED NOT FOUND"))
            Assert.Equal({"Color [Red]", "True"}, {Viewer(Function(v) v.lblStatusAS1.BackColor.ToString), Line.Output("400")})
            Ui.Run(Sub() Forms.WorkInstructionViewer.btnFaultReset.PerformClick(), Line.Supervisor)
            Assert.True(ViewerShows("NO PART"))
            Assert.Equal({"Color [Yellow]", "False"}, {Viewer(Function(v) v.lblStatusAS1.BackColor.ToString), Line.Output("400")})
        Finally
            CloseViewer()
        End Try
    End Sub

    <Fact>
    Public Sub CartStopOpensAndClosesTheStationCartStop()
        Line.OpenMain()
        OpenViewer()
        Try
            Assert.True(ViewerShows("NO PART"))
            Assert.Equal("Open Cart Stop", Viewer(Function(v) v.btnReleaseCarriage.Text))
            Ui.Run(Sub() Forms.WorkInstructionViewer.btnReleaseCarriage.PerformClick(), Line.Supervisor)
            Assert.True(Ui.WaitFor(Function() Forms.WorkInstructionViewer.btnReleaseCarriage.Text = "Close Cart Stop"))
            Assert.Equal({"Close Cart Stop", "False"}, {Ui.Get(Function() Forms.Main.btnReleaseCarriageAS4.Text), Line.Output("401")})
            Ui.Run(Sub() Forms.WorkInstructionViewer.btnReleaseCarriage.PerformClick(), Line.Supervisor)
            Assert.True(Ui.WaitFor(Function() Forms.WorkInstructionViewer.btnReleaseCarriage.Text = "Open Cart Stop"))
            Assert.Equal({"Open Cart Stop", "True"}, {Ui.Get(Function() Forms.Main.btnReleaseCarriageAS4.Text), Line.Output("401")})
        Finally
            CloseViewer()
        End Try
    End Sub

    <Fact>
    Public Sub AcceptPartCompletesThePartAtTheStation()
        Decide(True)
    End Sub

    <Fact>
    Public Sub RejectPartRejectsThePartAtTheStation()
        Decide(False)
    End Sub

    ''' <summary>A part waiting for its pick at AS4 is accepted or rejected from the viewer.</summary>
    Private Sub Decide(ByVal accept As Boolean)
        Line.OpenMain()
        Dim sap As String = Nothing
        Dim id = LoadAS4(sap, True)
        OpenViewer()
        Try
            Assert.True(ViewerShows("WAITING PICK"))
            Ui.Run(Sub()
                       Dim v = Forms.WorkInstructionViewer
                       If accept Then v.btnAcceptPart.PerformClick() Else v.btnRejectPart.PerformClick()
                   End Sub, Line.Supervisor)
            Assert.True(ViewerShows(If(accept, "PART ACCEPT", "PART REJECT")))
            Dim row = Db.Query("SELECT StationComplete4,StationReject4,StationManualAccept4 FROM Production WHERE ID=@p0", id).Rows(0)
            Assert.Equal({accept, Not accept, accept, False}, {CBool(row(0)), CBool(row(1)), CBool(row(2)), CBool(Line.Output("401"))})
        Finally
            CloseViewer()
            ClearAS4()
        End Try
    End Sub

    <Fact>
    Public Sub ElevenUnansweredPollsLogACommErrorAndPollingGoesOn()
        LoginAs("admin", "admin")
        Dim interval = Ui.Get(Function() Mdi.CLIENTSCANINTERVAL)
        Line.CompanySetup(Sub(f) f.txtClientScanInterval.Text = "100")
        ' No server listens: Main is closed.
        Ui.Run(Sub() Application.OpenForms.OfType(Of Global.TelviTix.Main).ToList.ForEach(Sub(m) m.Close()))
        Dim before = CLng(Db.Scalar("SELECT ISNULL(MAX(ID),0) FROM LogError"))
        Dim errors = Function() CInt(Db.Scalar("SELECT COUNT(*) FROM LogError WHERE ID>@p0 AND Category='COMM ERROR' AND ErrorMsg='Waiting on response from server'", before))
        Dim watch = System.Diagnostics.Stopwatch.StartNew()
        OpenViewer("9")
        Try
            Assert.True(Ui.WaitFor(Function() errors() >= 1))
            Assert.True(watch.ElapsedMilliseconds >= 1100, watch.ElapsedMilliseconds & " ms")
            Assert.True(Ui.WaitFor(Function() errors() >= 2))
            Assert.True(Viewer(Function(v) v.Visible))
        Finally
            Ui.Run(Sub() Forms.WorkInstructionViewer.Close())
            Global.TelviTix.My.MySettings.Default.WorkStationID = ""
            Line.CompanySetup(Sub(f) f.txtClientScanInterval.Text = CStr(interval))
        End Try
    End Sub

End Class
