''' <summary>
''' Assembly stations AS1-AS4 on Production > Main with the soft IO form: part scans, picks, item
''' scans, torques, faults, the cart and the supervisor buttons. Each test leaves its station at
''' NO PART. Station n's addresses are those Line gives it (alarm n00, cart release n01, cart clear
''' n02, torque jobs n03-n05, torque start n06, torque pass n07, pick bins n1k / lights n2k).
''' </summary>
Public Class StationTests

    ' Status label of assembly station n as "text/colour"; read on the UI thread.
    Private Shared Function Status(ByVal n As Integer) As String
        ' Find searches nested controls, and Single throws unless exactly one control has this
        ' name, so a renamed or duplicated status label fails the lookup instead of reading
        ' another station. Forms default instances live on the UI thread, so every caller reads
        ' Status inside Ui.Get or Ui.WaitFor.
        Dim l = CType(Forms.Main.Controls.Find("lblStatusAS" & n, True).Single, Label)
        ' BackColor.Name gives the colour's name, so a station waiting for a pick reads "WAITING
        ' PICK/Yellow", and every status assertion compares that whole string.
        Return l.Text & "/" & l.BackColor.Name
    End Function

    ' Answers the SupervisorPassword dialog with each password in turn; texts of its error label
    ' after each try land in DialogErrors.
    Private Shared DialogErrors As New List(Of String)
    ''' <summary>
    ''' The returned action goes to Ui.Run as an answer, and Run's timer hands it the modal window
    ''' it finds. All passwords are typed into that one dialog, so a wrong password only works first
    ''' if the dialog stays open for the next try.
    ''' </summary>
    Private Shared Function Supervisor(ByVal ParamArray passwords() As String) As Action(Of Form)
        ' The list is replaced on each call, so it holds the errors of the latest Supervisor
        ' answer only. Supervisor("wrong", pw) leaves two entries, the first being the label text
        ' after "wrong".
        DialogErrors = New List(Of String)
        Return Sub(f)
                   Dim dlg = CType(f, Global.TelviTix.SupervisorPassword)
                   For Each p In passwords
                       dlg.txtPassword.Text = p
                       dlg.OK_Button.PerformClick()
                       DialogErrors.Add(dlg.lblError.Text)
                   Next
               End Sub
    End Function

    Private Shared Function Password() As String
        ' The password is read from the running MDI form on the UI thread, so the tests use
        ' whatever supervisor password the program holds.
        Return Ui.Get(Function() Mdi.SUPERVISORPASSWORD)
    End Function

    ' Main fills its totals grids with the parts there are when it opens: reopen it from the menu.
    Private Shared Sub ReopenMain()
        Line.ReopenMain()
        ' Ui.Messages is refilled on every Run, so this checks that the reopen itself answered no
        ' message box.
        Assert.Empty(Ui.Messages)
    End Sub

    ' The cart leaves station n: its clear input on while the release output is off.
    Private Shared Sub CartClear(ByVal n As Integer)
        ' The address is built by concatenation, so station 3's cart clear input is "302".
        Line.SetInput(n & "02", True)
        ' The second argument is the failure message, so a timeout after WaitFor's default 10
        ' seconds reports the status actually shown.
        Assert.True(Ui.WaitFor(Function() Status(n) = "NO PART/Yellow"), Ui.Get(Function() Status(n)))
        Line.SetInput(n & "02", False)
        ' Once the cart has left, the release output n01 reads "True" again. Every test ends here
        ' so that its station is back at NO PART.
        Assert.Equal("True", Line.Output(n & "01"))
    End Sub

    ''' <summary>
    ''' Returns cells 1 and 2 of the row whose first cell equals sap; Single throws if the part has
    ''' no row or two. At AS1 the tests read "1/0" after one accepted part, "1/1" after a further
    ''' reject and "0/0" after a reset.
    ''' </summary>
    Private Shared Function Totals(ByVal n As Integer, ByVal sap As String) As String
        Return Ui.Get(Function()
                          Dim grid = CType(Forms.Main.Controls.Find("dgTotalsAS" & n, True).Single, DataGridView)
                          Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = sap)
                          Return row.Cells(1).Value & "/" & row.Cells(2).Value
                      End Function)
    End Function

    Private Shared Function OutputColor(ByVal address As String) As Color
        ' First takes the first output row with this address, and the colour comes from that row's
        ' cell style, not its value.
        Return Ui.Get(Function() Forms.IO.dgOutputs.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = address).Cells(1).Style.BackColor)
    End Function

    <Fact>
    Public Sub PartAtAS1RunsPicksItemScanAndTorqueToComplete()
        Line.OpenMain()
        Dim sap As String = Nothing
        ' sap starts as Nothing and is used afterwards as the part's number, so NewPart fills it
        ' through its argument.
        Dim partID = Line.NewPart(sap)
        Dim gm As String = "GMS-" & sap
        ' The last argument is the bin: bin 0 answers to light 120 and sensor 110, bin 1 to light
        ' 121 and sensor 111. Only this first item, with True, True, makes the station wait for an
        ' item scan after its pick.
        Line.AddStationItem(partID, 1, Line.NewItem(gm), True, True, 0)
        Line.AddStationItem(partID, 1, Line.NewItem("GMP-" & sap), True, False, 1)
        Line.AddStationTorque(partID, 1, True, False, True)
        ReopenMain()
        Dim id = Line.Build(sap, 1).Single

        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(id)))
        Assert.Empty(Ui.Messages)
        ' LogStationScan holds the scanned text, so the ID is compared as a string.
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM LogStationScan WHERE StationID=1 AND BCScan=@p0", CStr(id))))
        ' Column 2 of the station grid holds the item numbers, listed here in bin order.
        Assert.Equal({gm, "GMP-" & sap}, Ui.Get(Function() Forms.Main.dgAS1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).ToArray))
        Assert.Equal({"True", "True"}, {Line.Output("120"), Line.Output("121")})
        Assert.Equal({"True", "False", "True", "True"}, {Line.Output("103"), Line.Output("104"), Line.Output("105"), Line.Output("106")})
        Assert.Equal({Color.Green, Color.Red}, {OutputColor("103"), OutputColor("104")})
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(1)))

        ' Pick from bin 0: the item needs its scan; the other light waits meanwhile.
        Line.SetInput("110", True)
        Assert.Equal(Color.Green, Ui.Get(Function() Forms.IO.dgInputs.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "110").Cells(1).Style.BackColor))
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING SCAN/Yellow"), Ui.Get(Function() Status(1)))
        ' The pick is recorded at once as a ProductionDetail row with PTL=1, before the item scan.
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM ProductionDetail WHERE ProductionID=@p0 AND StationID=1 AND PTL=1", id)))
        ' While the item from bin 0 waits for its scan, light 121 stays off, so only one pick is
        ' offered at a time.
        Assert.Equal("False", Line.Output("121"))
        Line.SetInput("110", False)
        Assert.True(Ui.WaitFor(Function() Line.Output("120") = "False"))

        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanItemAS1, gm))
        Assert.Empty(Ui.Messages)
        Assert.Equal(gm, CStr(Db.Scalar("SELECT ScanData FROM ProductionDetail WHERE ProductionID=@p0 AND StationID=1 AND Scan=1", id)))
        ' The item scan relights bin 1.
        Assert.Equal("True", Line.Output("121"))
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(1)))

        Line.SetInput("111", True)
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING TORQUES/Yellow"), Ui.Get(Function() Status(1)))
        Line.SetInput("111", False)
        Assert.True(Ui.WaitFor(Function() Line.Output("106") = "False"))

        ' Torque pass 107 completes the part; the start pulse 106 has already ended.
        Line.SetInput("107", True)
        Assert.True(Ui.WaitFor(Function() Status(1) = "PART COMPLETE/Green"), Ui.Get(Function() Status(1)))
        Line.SetInput("107", False)
        Dim row = Db.Query("SELECT StationComplete1,StationCompleteBy1,StationTorqueGood1 FROM Production WHERE ID=@p0", id).Rows(0)
        ' StationCompleteBy1 holds the user who completed the part, which here is the logged-in
        ' "admin".
        Assert.Equal({"True", "admin", "True"}, {CStr(CBool(row(0))), CStr(row(1)), CStr(CBool(row(2)))})
        Assert.Equal("1/0", Totals(1, sap))
        ' Release 101 stays off while the completed part sits at the station, and CartClear then
        ' finds it on again.
        Assert.Equal("False", Line.Output("101"))

        CartClear(1)
        ' A cleared station is ready for its next part: the barcode box is enabled, and the
        ' production ID and item grid are empty.
        Assert.True(Ui.Get(Function() Forms.Main.txtScanBarcodeAS1.Enabled AndAlso Forms.Main.txtProductionIDAS1.Text = "" AndAlso Forms.Main.dgAS1.RowCount = 0))
    End Sub

    <Fact>
    Public Sub TorquePassAlreadyOnCompletesThePartOnceAtEachStation()
        Line.OpenMain()
        Dim sap As String = Nothing
        Dim partID = Line.NewPart(sap)
        For n = 1 To 4
            Line.AddStationTorque(partID, n, True, False, False)
        Next
        ReopenMain()
        Dim id = Line.Build(sap, 1).Single
        For n = 1 To 4
            ' s copies n so that each lambda captures this pass's station number.
            Dim s = n
            ' With torque pass already on before the scan, a station with nothing else to do
            ' completes at once and counts the part once.
            Line.SetInput(s & "07", True)
            Ui.Run(Sub() Ui.Scan(CType(Forms.Main.Controls.Find("txtScanBarcodeAS" & s, True).Single, TextBox), CStr(id)))
            Assert.True(Ui.WaitFor(Function() Status(s) = "PART COMPLETE/Green"), Ui.Get(Function() Status(s)))
            Assert.Equal("1/0", Totals(s, sap))
            Line.SetInput(s & "07", False)
            CartClear(s)
            ' One torque start pulse at a time: Mono's grid fails removing one of two pulse rows.
            Assert.True(Ui.WaitFor(Function() Line.Output(s & "06") = "False"))
        Next
    End Sub

    <Fact>
    Public Sub APickSensorOnAtAS1DoesNotHoldTheWrongPickFaultAtAS2()
        Line.OpenMain()
        Dim sap As String = Nothing
        Dim partID = Line.NewPart(sap)
        Line.AddStationItem(partID, 1, Line.NewItem("GM1-" & sap), True, False, 0)
        Line.AddStationItem(partID, 2, Line.NewItem("GM2-" & sap), True, False, 0)
        Dim otherSap As String = Nothing
        Dim other = Line.NewPart(otherSap)
        Line.AddStationItem(other, 1, Line.NewItem("GO1-" & otherSap), True, False, 1)
        Line.AddStationItem(other, 2, Line.NewItem("GO2-" & otherSap), True, False, 1)
        Dim ids = Line.Build(sap, 2)
        ' The pick lambda turns a sensor on and leaves it on, so sensors at the two stations can
        ' be held at the same time.
        Dim pick = Sub(address As String, n As Integer, expected As String)
                       Line.SetInput(address, True)
                       Assert.True(Ui.WaitFor(Function() Status(n) = expected), Ui.Get(Function() Status(n)))
                   End Sub

        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(ids(0))))
        pick("110", 1, "PART COMPLETE/Green")
        Line.SetInput("110", False)
        CartClear(1)
        ' ids(0) now waits at AS2 while ids(1) waits at AS1, so both stations expect picks
        ' together.
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS2, CStr(ids(0))))
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(ids(1))))
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING PICK/Yellow" AndAlso Status(2) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(2)))

        ' Both wrong-pick sensors end up on at once, and both stations fault.
        pick("211", 2, "WRONG PART PICKED/Red")
        pick("111", 1, "WRONG PART PICKED/Red")
        ' Releasing 211 while 111 is still on must clear AS2's fault and its alarm 200. That is
        ' the point of this test.
        Line.SetInput("211", False)
        Assert.True(Ui.WaitFor(Function() Status(2) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(2)))
        Assert.Equal("False", Line.Output("200"))

        Line.SetInput("111", False)
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(1)))
        ' Each station's single item is its only task, so the right pick completes the part.
        pick("110", 1, "PART COMPLETE/Green")
        pick("210", 2, "PART COMPLETE/Green")
        Line.SetInput("110", False)
        Line.SetInput("210", False)
        CartClear(1)
        CartClear(2)
    End Sub

    <Fact>
    Public Sub WrongPickAndWrongScanFaultAS1()
        Line.OpenMain()
        Dim sap As String = Nothing
        Dim partID = Line.NewPart(sap)
        Dim plate = Line.NewItem("GMT-" & sap, rightSideTrimPlate:=True)
        Line.AddStationItem(partID, 1, plate, True, True, 0)
        Dim otherSap As String = Nothing
        Line.AddStationItem(Line.NewPart(otherSap), 1, Line.NewItem("GMO-" & otherSap), True, False, 1)
        Dim plateID = CLng(Db.Scalar("INSERT INTO ProductionRightSideTrimPlate (ItemID,EnteredBy) VALUES (@p0,'test');SELECT scope_identity();", plate))
        Dim id = Line.Build(sap, 1).Single

        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(id)))
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(1)))

        Line.SetInput("111", True)
        Assert.True(Ui.WaitFor(Function() Status(1) = "WRONG PART PICKED/Red"), Ui.Get(Function() Status(1)))
        Assert.Equal("True", Line.Output("100"))
        Line.SetInput("111", False)
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(1)))
        Assert.Equal("False", Line.Output("100"))
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM ProductionDetail WHERE ProductionID=@p0", id)))

        Line.SetInput("110", True)
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING SCAN/Yellow"), Ui.Get(Function() Status(1)))
        Line.SetInput("110", False)

        ' A trim plate is scanned by its component record's ID, not its GM part number.
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanItemAS1, "GMT-" & sap))
        Assert.True(Ui.WaitFor(Function() Status(1) = "WRONG PART SCANNED/Red"), Ui.Get(Function() Status(1)))
        Assert.Equal("True", Line.Output("100"))
        ' Scanning the plate record's ID is accepted, and the item's scan completes the part
        ' because it is AS1's only item.
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanItemAS1, CStr(plateID)))
        Assert.Empty(Ui.Messages)
        Assert.True(Ui.WaitFor(Function() Status(1) = "PART COMPLETE/Green"), Ui.Get(Function() Status(1)))
        Assert.Equal(plateID, CLng(Db.Scalar("SELECT RightSideTrimPlateID FROM ProductionDetail WHERE ProductionID=@p0 AND StationID=1 AND Scan=1", id)))

        CartClear(1)
    End Sub

    <Fact>
    Public Sub ItemScanWithNoPartFaultsAS3UntilFaultReset()
        Line.OpenMain()
        ' A fresh SAP with a prefix matches no item, and no part is at AS3. The fault shows on the
        ' status and alarm 300, not in a message box.
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanItemAS3, "NOPART-" & Line.NewSAP()))
        Assert.Empty(Ui.Messages)
        Assert.True(Ui.WaitFor(Function() Status(3) = "WRONG PART SCANNED/Red"), Ui.Get(Function() Status(3)))
        Assert.Equal("True", Line.Output("300"))

        ' The first password is refused with "Invalid Password" and the dialog stays open for the
        ' real one. The accepted reset returns AS3 to NO PART and turns alarm 300 off.
        Ui.Run(Sub() Line.Press(Forms.Main.btnFaultResetAS3), Supervisor("wrong", Password()))
        Assert.Equal("Invalid Password", DialogErrors.First)
        Assert.True(Ui.WaitFor(Function() Status(3) = "NO PART/Yellow"), Ui.Get(Function() Status(3)))
        Assert.Equal("False", Line.Output("300"))
    End Sub

    <Fact>
    Public Sub AS2RefusesUnknownAndIncompletePartsAndReleaseCarriageLetsTheCartGo()
        Line.OpenMain()
        Dim unknown As String = "NF" & Line.NewSAP()
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS2, unknown))
        Assert.True(Ui.WaitFor(Function() Status(2) = "PART BARCODE SCANNED NOT FOUND/Red"), Ui.Get(Function() Status(2)))
        Assert.Equal("True", Line.Output("200"))
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM LogStationScan WHERE StationID=2 AND BCScan=@p0", unknown)))

        Dim sap As String = Nothing
        Line.NewPart(sap)
        Dim id = Line.Build(sap, 1).Single
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS2, CStr(id)))
        Assert.True(Ui.WaitFor(Function() Status(2) = "PART NOT COMPLETE AT STATION 1/Red"), Ui.Get(Function() Status(2)))
        Assert.False(CBool(Db.Scalar("SELECT StationComplete2 FROM Production WHERE ID=@p0", id)))

        ' The first supervisor press turns 201 off and relabels the button "Close Cart Stop".
        ' CartClear then finds 201 on, and the second press leaves it on with the label "Open Cart
        ' Stop".
        Ui.Run(Sub() Line.Press(Forms.Main.btnReleaseCarriageAS2), Supervisor(Password()))
        Assert.Equal({"False", "Close Cart Stop"}, {Line.Output("201"), Ui.Get(Function() Forms.Main.btnReleaseCarriageAS2.Text)})
        CartClear(2)
        Ui.Run(Sub() Line.Press(Forms.Main.btnReleaseCarriageAS2), Supervisor(Password()))
        Assert.Equal({"True", "Open Cart Stop"}, {Line.Output("201"), Ui.Get(Function() Forms.Main.btnReleaseCarriageAS2.Text)})
    End Sub

    <Fact>
    Public Sub AS1TakesTheBadgeWhenRequiredAndFlagsARescanAsRework()
        Line.OpenMain()
        Dim sap As String = Nothing
        Line.NewPart(sap)
        Dim id = Line.Build(sap, 1).Single
        ' The badge setting is restored in Finally, so a failed assertion doesn't leave later
        ' tests needing a badge.
        Line.RequireBadge(True)
        Try
            Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(id)))
            ' While a badge is required, the barcode scan alone logs nothing. The log row appears
            ' only with the badge scan, carrying its text in BadgeScan.
            Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM LogStationScan WHERE StationID=1 AND BCScan=@p0", CStr(id))))
            Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBadgeAS1, "B-" & sap))
            Assert.Equal("B-" & sap, CStr(Db.Scalar("SELECT BadgeScan FROM LogStationScan WHERE StationID=1 AND BCScan=@p0", CStr(id))))
            ' Nothing to do at station 1 for this part, so it completes there at once.
            Assert.True(Ui.WaitFor(Function() Status(1) = "PART COMPLETE/Green"), Ui.Get(Function() Status(1)))
            CartClear(1)
        Finally
            Line.RequireBadge(False)
        End Try

        ' The first pass through AS1 is not rework; scanning the same ID at AS1 again sets
        ' StationRework.
        Assert.False(CBool(Db.Scalar("SELECT StationRework FROM Production WHERE ID=@p0", id)))
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(id)))
        Assert.True(CBool(Db.Scalar("SELECT StationRework FROM Production WHERE ID=@p0", id)))
        Assert.True(Ui.WaitFor(Function() Status(1) = "PART COMPLETE/Green"), Ui.Get(Function() Status(1)))
        CartClear(1)
    End Sub

    <Fact>
    Public Sub SupervisorAcceptsAndRejectsAtAS1AndResetsTheTotals()
        Line.OpenMain()
        Dim sap As String = Nothing
        Dim partID = Line.NewPart(sap)
        Line.AddStationItem(partID, 1, Line.NewItem("GMA-" & sap), True, False, 0)
        ReopenMain()
        Dim ids = Line.Build(sap, 2)

        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(ids(0))))
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(1)))
        ' Accept marks the part complete and manually accepted, turns off light 120 and release
        ' 101, and counts it in the totals as "1/0".
        Ui.Run(Sub() Line.Press(Forms.Main.btnAcceptPartAS1), Supervisor(Password()))
        Dim row = Db.Query("SELECT StationComplete1,StationManualAccept1,StationReject1 FROM Production WHERE ID=@p0", ids(0)).Rows(0)
        Assert.Equal({True, True, False}, {CBool(row(0)), CBool(row(1)), CBool(row(2))})
        Assert.Equal({"False", "False"}, {Line.Output("120"), Line.Output("101")})
        Assert.Equal("1/0", Totals(1, sap))
        Assert.True(Ui.WaitFor(Function() Status(1) = "PART ACCEPT/Yellow"), Ui.Get(Function() Status(1)))
        CartClear(1)

        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(ids(1))))
        Assert.True(Ui.WaitFor(Function() Status(1) = "WAITING PICK/Yellow"), Ui.Get(Function() Status(1)))
        ' Reject leaves the part incomplete and marks it rejected. The totals read "1/1" because
        ' the accept above is still counted.
        Ui.Run(Sub() Line.Press(Forms.Main.btnRejectPartAS1), Supervisor(Password()))
        row = Db.Query("SELECT StationComplete1,StationManualAccept1,StationReject1 FROM Production WHERE ID=@p0", ids(1)).Rows(0)
        Assert.Equal({False, False, True}, {CBool(row(0)), CBool(row(1)), CBool(row(2))})
        Assert.Equal("1/1", Totals(1, sap))
        Assert.True(Ui.WaitFor(Function() Status(1) = "PART REJECT/Yellow"), Ui.Get(Function() Status(1)))
        CartClear(1)

        ' Resetting the totals also needs the supervisor password, and it zeroes both counts for
        ' this part.
        Ui.Run(Sub() Line.Press(Forms.Main.btnResetTotalsAS1), Supervisor(Password()))
        Assert.Equal("0/0", Totals(1, sap))
    End Sub

    <Fact>
    Public Sub ClosingIOTurnsEveryOutputOff()
        Line.OpenMain()
        Dim before As String() = Nothing
        Dim atClose As String() = Nothing
        Ui.Run(Sub()
                   Dim io = Forms.IO
                   ' Rows with no address are skipped, so only real outputs are listed, each as
                   ' "address=value".
                   Dim values = Function() io.dgOutputs.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells(0).Value IsNot Nothing).Select(Function(r) CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(1).Value)).ToArray
                   before = values()
                   ' Handlers run in the order they were added, so this one sees the values left
                   ' by IO's own closing handler.
                   AddHandler io.FormClosing, Sub() atClose = values() ' runs after IO's own FormClosing handler
                   io.Close()
                   ' Production > Main shows IO again (and Main, opened afresh, writes its outputs).
                   Forms.Main.Close()
                   Mdi.MainToolStripMenuItem.PerformClick()
               End Sub)
        Assert.Contains("101=True", before)
        ' Every output listed before the close, in the same order, must read False at close.
        Assert.Equal(before.Select(Function(v) v.Split("="c)(0) & "=False"), atClose)
        ' Main, opened afresh, turns release 101 on again.
        Assert.Equal("True", Line.Output("101"))
    End Sub

End Class
