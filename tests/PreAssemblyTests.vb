''' <summary>
''' Pre-assembly stations on Production > Main: PS1 (station 5) builds right side trim plates and
''' PS2 (station 6) rear end covers, each from its own tab's scan boxes, pick lights and buttons.
''' Each test leaves both stations at NO PART.
''' </summary>
Public Class PreAssemblyTests

    ''' <summary>A control of Main by name (call on the UI thread).</summary>
    Private Shared Function C(Of T)(ByVal name As String) As T
        ' Controls.Find with True searches nested containers such as tab pages. Index (0) throws
        ' when no control has the name, and takes the first match when several do. Converting
        ' through CObj lets the generic CType compile for any T.
        Return CType(CObj(Forms.Main.Controls.Find(name, True)(0)), T)
    End Function

    ''' <summary>Clicks a button of Main on its station's tab, as the operator does.</summary>
    Private Shared Sub Press(ByVal name As String, ByVal ParamArray answers() As Object)
        ' The click runs through Ui.Run, which also receives the answers. Tests pass
        ' Line.Supervisor or a handler for the SupervisorPassword form there, so any dialog the
        ' button raises gets answered.
        Ui.Run(Sub() Line.Press(C(Of Button)(name)), answers)
    End Sub

    ''' <summary>
    ''' Control names use PS numbering, so station 5 gives "PS1" and station 6 gives "PS2".
    ''' </summary>
    Private Shared Function StationName(ByVal station As Integer) As String
        Return "PS" & (station - 4)
    End Function

    ''' <summary>
    ''' Any station other than 5 maps to the rear end cover table, but only 5 and 6 are ever passed
    ''' here.
    ''' </summary>
    Private Shared Function Table(ByVal station As Integer) As String
        Return If(station = 5, "ProductionRightSideTrimPlate", "ProductionRearEndCover")
    End Function

    ''' <summary>Lets Main's timer run until the station shows the status.</summary>
    Private Shared Sub AwaitStatus(ByVal station As String, ByVal expected As String)
        ' The result of WaitFor is not checked here. The assertion below then reports the status
        ' actually shown if the wait gave up.
        Ui.WaitFor(Function() Status(station) = expected)
        Assert.Equal(expected, Status(station))
    End Sub

    Private Shared Function Status(ByVal station As String) As String
        ' The label is read through Ui.Get so the control is only touched on the UI thread.
        Return Ui.Get(Function() C(Of Label)("lblStatus" & station).Text)
    End Function

    ''' <summary>A part the station builds: linked to a new item with the station's flag, with one
    ''' item picked from bin 0 (and scanned as gm when scan). Returns the part ID.</summary>
    Private Shared Function NewPrePart(ByVal station As Integer, ByRef sap As String, ByRef linkItem As Long, ByRef gm As String, ByVal scan As Boolean) As Long
        ' The GM barcode is built from a fresh SAP number, so each call gets a barcode no earlier
        ' part uses.
        gm = "GM-" & Line.NewSAP()
        ' Only the building station's flag is set on the link item: station 5 passes (True, False)
        ' and station 6 passes (False, True). A part made for one station is therefore unknown at
        ' the other.
        linkItem = Line.NewItem("LINK-" & gm, station = 5, station = 6)
        ' sap is filled in by Line.NewPart; callers pass Nothing and read the number back through
        ' ByRef.
        Dim partID As Long = Line.NewPart(sap, linkItem, station = 5, station = 6)
        ' The item is picked (True) and needs a scan only when scan is True. With scan False, a
        ' pick alone finishes the part.
        Line.AddStationItem(partID, station, Line.NewItem(gm), True, scan)
        Return partID
    End Function

    Private Shared Sub ScanPart(ByVal station As String, ByVal sap As String)
        ' The scan goes to the station's part barcode box on the UI thread.
        Ui.Run(Sub() Ui.Scan(C(Of TextBox)("txtScanBarcode" & station), sap))
    End Sub

    ''' <summary>Main, reopened so its totals grids list the parts made since it was opened.</summary>
    Private Shared Sub ReopenMain()
        ' Opening first and then reopening makes the totals grids count parts created before this
        ' call.
        Line.OpenMain()
        Line.ReopenMain()
    End Sub

    Private Shared Function LabelText() As String
        ' A missing label file reads as "". Its length can then be taken as a baseline before
        ' anything prints, and Substring(baseline) isolates the newly printed label.
        Return If(System.IO.File.Exists(Line.LabelFile), System.IO.File.ReadAllText(Line.LabelFile), "")
    End Function

    Private Shared Function Totals(ByVal station As String, ByVal sap As String) As String
        Return Ui.Get(Function()
                          ' First throws if no row has the SAP in column 0. The result joins cells
                          ' 1 and 2, e.g. "1/0" after one completion, or "1/1" after an accept
                          ' plus a reject.
                          Dim row = C(Of DataGridView)("dgTotals" & station).Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = sap)
                          Return row.Cells(1).Value & "/" & row.Cells(2).Value
                      End Function)
    End Function

    <Fact>
    Public Sub PartScanCreatesTheRecordAndLightsTheItems()
        Line.OpenMain()
        ' The arrays are sized 6 so stations 5 and 6 index them directly; slots 0 to 4 stay
        ' unused.
        Dim saps(6) As String, links(6) As Long, gms(6) As String, parts(6) As Long
        For Each st In {5, 6}
            parts(st) = NewPrePart(st, saps(st), links(st), gms(st), False)
        Next

        For Each st In {5, 6}
            Dim ps As String = StationName(st)
            ' The other station's part lacks this station's flag: not found, fault raised.
            ScanPart(ps, saps(11 - st))
            AwaitStatus(ps, "PART BARCODE SCANNED NOT FOUND")
            ' Output st & "00" ("500" or "600") is expected True while the station shows the
            ' fault.
            Assert.Equal("True", Line.Output(st & "00"))
            ' The scan box stays enabled during the fault, so the operator can still scan after a
            ' reset.
            Assert.True(Ui.Get(Function() C(Of TextBox)("txtScanBarcode" & ps).Enabled))
            ' A refused scan must leave no record for the other station's part in this station's
            ' table.
            Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM " & Table(st) & " WHERE PartID=@p0", parts(11 - st))))
            ' Fault reset asks for the supervisor password, which Line.Supervisor answers.
            Press("btnFaultReset" & ps, Line.Supervisor)
            AwaitStatus(ps, "NO PART")
            Assert.Equal("False", Line.Output(st & "00"))

            ScanPart(ps, saps(st))
            ' A good scan is logged in LogStationScan, and that log ID is expected as the new
            ' record's MainLogID.
            Dim logID = Db.Scalar("SELECT ID FROM LogStationScan WHERE StationID=@p0 AND BCScan=@p1", st, saps(st))
            Assert.NotNull(logID)
            Dim record = Db.Query("SELECT ID,ItemID,MainLogID FROM " & Table(st) & " WHERE PartID=@p0", parts(st))
            Assert.Equal(1, record.Rows.Count)
            ' Both values are compared as one array, so a mismatch shows link item and log ID
            ' together.
            Assert.Equal({links(st), CLng(logID)}, {CLng(record.Rows(0)("ItemID")), CLng(record.Rows(0)("MainLogID"))})
            ' The ID of the new record is shown in the station's production ID box.
            Assert.Equal(CStr(record.Rows(0)("ID")), Ui.Get(Function() C(Of TextBox)("txtProductionID" & ps).Text))
            ' Column 2 of the station grid must list exactly the one GM item added by NewPrePart.
            Assert.Equal({gms(st)}, Ui.Get(Function() C(Of DataGridView)("dg" & ps).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).ToArray))
            ' Output st & "20" is expected True once the part waits for its pick.
            Assert.Equal("True", Line.Output(st & "20"))
            AwaitStatus(ps, "WAITING PICK")

            ' Rejecting returns the station to NO PART, so the next loop pass and the next test
            ' start clean.
            Press("btnRejectPart" & ps, Line.Supervisor)
            AwaitStatus(ps, "NO PART")
        Next
    End Sub

    <Fact>
    Public Sub PicksAndItemScansAreSavedInTheDetailTables()
        Line.OpenMain()
        For Each st In {5, 6}
            Dim ps As String = StationName(st)
            Dim sap As String = Nothing, link As Long, gm As String = Nothing
            ' scan True makes the item need a scan after its pick, so the part passes through
            ' WAITING SCAN.
            Dim partID = NewPrePart(st, sap, link, gm, True)
            ' This link row's ID is the LinkItemID that keys the detail rows.
            Dim psil = CLng(Db.Scalar("SELECT ID FROM PartStationItemLink WHERE PartID=@p0", partID))
            ScanPart(ps, sap)
            ' The production record is expected to exist as soon as ScanPart returns.
            Dim productionID = CLng(Db.Scalar("SELECT ID FROM " & Table(st) & " WHERE PartID=@p0", partID))
            ' Substring(10) drops "Production", so "ProductionRearEndCover" gives
            ' ProductionDetailRearEndCover. ISNULL makes a row not yet scanned read "" instead of
            ' DBNull.
            Dim detail As String = "SELECT PTL,Scan,ISNULL(ScanData,'') AS ScanData FROM ProductionDetail" & Table(st).Substring(10) & " WHERE ProductionID=@p0 AND StationID=@p1 AND LinkItemID=@p2"

            ' Raising input st & "10" is the pick. Because the item also needs a scan, the status
            ' moves to WAITING SCAN rather than completing the part.
            Line.SetInput(st & "10", True)
            AwaitStatus(ps, "WAITING SCAN")
            Line.SetInput(st & "10", False)
            Dim rows = Db.Query(detail, productionID, st, psil)
            ' The pick alone writes one detail row, with PTL set.
            Assert.Equal(1, rows.Rows.Count)
            Assert.True(CBool(rows.Rows(0)("PTL")))

            Ui.Run(Sub() Ui.Scan(C(Of TextBox)("txtScanItem" & ps), "NOT-" & gm))
            ' A barcode other than the item's raises WRONG PART SCANNED and turns the fault output
            ' on.
            AwaitStatus(ps, "WRONG PART SCANNED")
            Assert.Equal("True", Line.Output(st & "00"))
            Press("btnFaultReset" & ps, Line.Supervisor)
            ' Reset here returns to WAITING SCAN, not NO PART, so the part and its pick are kept.
            AwaitStatus(ps, "WAITING SCAN")
            Assert.Equal("False", Line.Output(st & "00"))

            Ui.Run(Sub() Ui.Scan(C(Of TextBox)("txtScanItem" & ps), gm))
            ' The good scan updates the same detail row rather than adding one, so the count is
            ' still 1.
            rows = Db.Query(detail, productionID, st, psil)
            Assert.Equal(1, rows.Rows.Count)
            Assert.Equal({True, True}, {CBool(rows.Rows(0)("PTL")), CBool(rows.Rows(0)("Scan"))})
            Assert.Equal(gm, CStr(rows.Rows(0)("ScanData")))
            ' With its only item picked and scanned, the part completes and the station clears
            ' itself.
            AwaitStatus(ps, "NO PART")
        Next
    End Sub

    <Fact>
    Public Sub CompletionSavesCountsAndPrintsTheLabel()
        Dim saps(6) As String, links(6) As Long, gms(6) As String, parts(6) As Long
        For Each st In {5, 6}
            parts(st) = NewPrePart(st, saps(st), links(st), gms(st), False)
        Next
        ' The parts are made before Main reopens, so the totals grids have rows for their SAP
        ' numbers.
        ReopenMain()

        For Each st In {5, 6}
            Dim ps As String = StationName(st)
            ' The baseline is taken before the scan, so only this completion's label is examined
            ' later.
            Dim printed As Integer = LabelText().Length
            ScanPart(ps, saps(st))
            ' The record ID is read now because the ID box empties on completion.
            Dim id = CLng(Db.Scalar("SELECT ID FROM " & Table(st) & " WHERE PartID=@p0", parts(st)))
            AwaitStatus(ps, "WAITING PICK")
            Line.SetInput(st & "10", True)
            ' The pick completes the part, and the production ID box going empty marks that
            ' completion.
            Assert.True(Ui.WaitFor(Function() Ui.Get(Function() C(Of TextBox)("txtProductionID" & ps).Text) = ""))
            Line.SetInput(st & "10", False)

            Dim row = Db.Query("SELECT StationComplete,StationReject,StationManualAccept,StationCompleteBy FROM " & Table(st) & " WHERE ID=@p0", id).Rows(0)
            Assert.Equal({True, False, False}, {CBool(row("StationComplete")), CBool(row("StationReject")), CBool(row("StationManualAccept"))})
            ' The completing user is expected to be admin, the login under which Main runs.
            Assert.Equal("admin", row("StationCompleteBy"))
            Assert.Equal("1/0", Totals(ps, saps(st)))
            Dim label As String = LabelText().Substring(printed)
            Assert.Contains(If(st = 5, "RIGHT SIDE TRIM PLATE", "REAR END COVER"), label)
            Assert.Contains("SAP: " & saps(st), label)
            ' ^FD … ^FS is a ZPL field. The ID is padded to 10 digits, e.g. 1234 becomes
            ' "0000001234".
            Assert.Contains("^FD" & id.ToString.PadLeft(10, "0"c) & "^FS", label)
            AwaitStatus(ps, "NO PART")
            ' After completion the part scan box is enabled again for the next part.
            Assert.True(Ui.Get(Function() C(Of TextBox)("txtScanBarcode" & ps).Enabled))
        Next
    End Sub

    <Fact>
    Public Sub AcceptPrintsAndRejectDoesNotThroughTheSupervisorPassword()
        Dim saps(6) As String, links(6) As Long, gms(6) As String, parts(6) As Long
        For Each st In {5, 6}
            parts(st) = NewPrePart(st, saps(st), links(st), gms(st), False)
        Next
        ReopenMain()

        For Each st In {5, 6}
            Dim ps As String = StationName(st)
            Dim refused As String = Nothing
            ScanPart(ps, saps(st))
            AwaitStatus(ps, "WAITING PICK")
            ' The baseline is taken after the scan, so only the accept's printing is compared.
            Dim printed As Integer = LabelText().Length
            ' A wrong password keeps the dialog open; the right one accepts.
            Press("btnAcceptPart" & ps, New Action(Of Form)(Sub(f)
                       Dim d = CType(f, Global.TelviTix.SupervisorPassword)
                       d.txtPassword.Text = "wrong"
                       d.OK_Button.PerformClick()
                       ' If the dialog is still visible after the wrong password, its error text
                       ' is recorded. Otherwise "closed" is recorded, and the assertion below then
                       ' fails with that word.
                       refused = If(d.Visible, d.lblError.Text, "closed")
                       ' The same dialog is then answered with the right password, which accepts
                       ' the part.
                       Line.Supervisor(d)
                   End Sub))
            Assert.Equal("Invalid Password", refused)
            Dim accepted = Db.Query("SELECT ID,StationComplete,StationReject,StationManualAccept FROM " & Table(st) & " WHERE PartID=@p0", parts(st)).Rows(0)
            ' StationManualAccept is what tells this accept apart from a completion by pick.
            Assert.Equal({True, False, True}, {CBool(accepted("StationComplete")), CBool(accepted("StationReject")), CBool(accepted("StationManualAccept"))})
            Assert.Contains("^FD" & CStr(accepted("ID")).PadLeft(10, "0"c) & "^FS", LabelText().Substring(printed))
            ' After the accept, the st & "20" output is expected off.
            Assert.Equal("False", Line.Output(st & "20"))
            AwaitStatus(ps, "NO PART")

            ScanPart(ps, saps(st))
            AwaitStatus(ps, "WAITING PICK")
            printed = LabelText().Length
            ' Cancel leaves the part loaded.
            Press("btnRejectPart" & ps, New Action(Of Form)(Sub(f) CType(f, Global.TelviTix.SupervisorPassword).Cancel_Button.PerformClick()))
            ' A non-empty ID box shows the part is still loaded after Cancel.
            Assert.NotEqual("", Ui.Get(Function() C(Of TextBox)("txtProductionID" & ps).Text))
            Press("btnRejectPart" & ps, Line.Supervisor)
            ' ID<>@p1 skips the accepted record and selects the second record made for the same
            ' part.
            Dim rejected = Db.Query("SELECT StationComplete,StationReject,StationManualAccept FROM " & Table(st) & " WHERE PartID=@p0 AND ID<>@p1", parts(st), accepted("ID")).Rows(0)
            Assert.Equal({False, True, False}, {CBool(rejected("StationComplete")), CBool(rejected("StationReject")), CBool(rejected("StationManualAccept"))})
            ' An unchanged file length means the reject printed nothing.
            Assert.Equal(printed, LabelText().Length)
            ' The totals now count the one accept and the one reject as "1/1".
            Assert.Equal("1/1", Totals(ps, saps(st)))
            Assert.Equal("False", Line.Output(st & "20"))
            AwaitStatus(ps, "NO PART")
        Next
    End Sub

    <Fact>
    Public Sub PrintedIDPassesTheItemScanOfItsProductionOnly()
        Line.OpenMain()
        ' A trim plate from PS1 and a rear end cover from PS2, accepted so their labels print.
        Dim printedIDs(6) As String, links(6) As Long
        For Each st In {5, 6}
            Dim ps As String = StationName(st)
            Dim sap As String = Nothing, gm As String = Nothing
            ' Without scan items, the part can be accepted straight after its scan.
            Dim partID = NewPrePart(st, sap, links(st), gm, False)
            Dim printed As Integer = LabelText().Length
            ScanPart(ps, sap)
            ' Accept goes through the supervisor password, and accepting prints the label.
            Press("btnAcceptPart" & ps, Line.Supervisor)
            Dim id = CLng(Db.Scalar("SELECT ID FROM " & Table(st) & " WHERE PartID=@p0", partID))
            ' The padded ID is kept because it is the barcode AS1 will scan as the item.
            printedIDs(st) = id.ToString.PadLeft(10, "0"c)
            Assert.Contains("^FD" & printedIDs(st) & "^FS", LabelText().Substring(printed))
            AwaitStatus(ps, "NO PART")
        Next

        ' An AS1 part taking both: the plate picked from bin 0, the cover from bin 1, each scanned.
        Dim asSap As String = Nothing
        ' asSap is filled in by Line.NewPart.
        Dim asPart = Line.NewPart(asSap)
        ' The arguments are station 1, the plate's link item, picked, scanned, and bin 0.
        Line.AddStationItem(asPart, 1, links(5), True, True, 0)
        Line.AddStationItem(asPart, 1, links(6), True, True, 1)
        ' Two productions are built: the first takes both items, and the second is used to show
        ' the plate cannot be reused.
        Dim productions = Line.Build(asSap, 2)

        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(productions(0))))
        For Each st In {5, 6}
            ' The bin input is "110" for the plate and "111" for the cover.
            Dim bin As String = "11" & (st - 5)
            Line.SetInput(bin, True)
            AwaitStatus("AS1", "WAITING SCAN")
            Line.SetInput(bin, False)
            Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanItemAS1, printedIDs(st)))
            ' After the plate, the cover still waits for its pick; after the cover, the part
            ' completes.
            AwaitStatus("AS1", If(st = 5, "WAITING PICK", "PART COMPLETE"))
        Next
        ' Each scanned row fills one column. ORDER BY Plate DESC puts the plate row first, because
        ' the cover row's Plate reads 0.
        Dim saved = Db.Query("SELECT ISNULL(RightSideTrimPlateID,0) AS Plate,ISNULL(RearEndCoverID,0) AS Cover FROM ProductionDetail WHERE ProductionID=@p0 AND Scan=1 ORDER BY Plate DESC", productions(0))
        ' CLng of the padded ID drops the leading zeros and gives back the record ID.
        Assert.Equal({CLng(printedIDs(5)), 0L, 0L, CLng(printedIDs(6))}, {CLng(saved.Rows(0)("Plate")), CLng(saved.Rows(0)("Cover")), CLng(saved.Rows(1)("Plate")), CLng(saved.Rows(1)("Cover"))})
        ' Input "102" (cart clear, per the steps below) takes AS1 from PART COMPLETE back to NO
        ' PART.
        Line.SetInput("102", True)
        AwaitStatus("AS1", "NO PART")
        Line.SetInput("102", False)

        ' The same plate on the next production is refused.
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanBarcodeAS1, CStr(productions(1))))
        ' This is the pick from bin 0 on the second production.
        Line.SetInput("110", True)
        AwaitStatus("AS1", "WAITING SCAN")
        Line.SetInput("110", False)
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtScanItemAS1, printedIDs(5)))
        AwaitStatus("AS1", "WRONG PART SCANNED")
        ' The refused scan must leave no scanned detail row on the second production.
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM ProductionDetail WHERE ProductionID=@p0 AND Scan=1", productions(1))))

        ' Back to NO PART: fault reset, reject, cart clear.
        Press("btnFaultResetAS1", Line.Supervisor)
        Press("btnRejectPartAS1", Line.Supervisor)
        Line.SetInput("102", True)
        AwaitStatus("AS1", "NO PART")
        Line.SetInput("102", False)
        ' Outputs "100" and "101" must end at False and True.
        Assert.Equal({"False", "True"}, {Line.Output("100"), Line.Output("101")})
    End Sub

End Class
