''' <summary>
''' The assembly line the station tests run on: stations 1-6 (AS1-AS4, PS1, PS2, seeded by the
''' schema) get their I/O addresses through Station Entry/Edit, parts are built from items with
''' their station links, and production rows come from a label scan on Production > Main.
''' Station n's addresses: alarm n00, cart release n01, cart clear input n02, torque job outputs
''' n03-n05, torque start n06, torque pass input n07; its pick bins k = 0, 1 take input n1k and
''' light output n2k.
''' </summary>
Friend Module Line

    Private stationsReady As Boolean
    Private lastSAP As Integer = CInt(Date.Now.TimeOfDay.TotalSeconds) Mod 100000 * 10

    Friend ReadOnly LabelFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "telvitix-label-" & Process.GetCurrentProcess.Id & ".txt")

    ''' <summary>Logs in as admin, gives stations 1-6 their addresses and opens Production > Main.</summary>
    Friend Sub OpenMain()
        LoginAs("admin", "admin")
        Global.TelviTix.My.MySettings.Default.LabelPrinter = LabelFile
        If Not stationsReady Then
            Ui.Run(Sub()
                       Mdi.StationEntryEditToolStripMenuItem.PerformClick()
                       Dim f = Forms.StationEntryEdit
                       For n = 1 To 6
                           f.LoadStation(CStr(n))
                           f.txtAlarmOutputAddress.Text = n & "00"
                           If n <= 4 Then
                               f.txtCartReleaseOutputAddress.Text = n & "01"
                               f.txtCartClearInputAddress.Text = n & "02"
                               f.txtTorqueJobAddressOutput1.Text = n & "03"
                               f.txtTorqueJobAddressOutput2.Text = n & "04"
                               f.txtTorqueJobAddressOutput3.Text = n & "05"
                               f.txtTorqueJobStartOutputAddress.Text = n & "06"
                               f.txtTorqueJobPassInputAddress.Text = n & "07"
                           End If
                           f.btnSave.PerformClick()
                       Next
                       f.Dispose()
                   End Sub)
            stationsReady = True
            ' A Main that another test opened before the addresses were saved holds none of them.
            ReopenMain()
        End If
        ' Production > Main opens IO and Main; if a test closed either, both open afresh.
        If Not Ui.Get(Function() Forms.Main.Visible AndAlso Forms.IO.Visible) Then ReopenMain()
    End Sub

    ''' <summary>Closes IO and Main and opens them again through Production > Main, for what Main
    ''' takes up only when it loads (Company Setup's values, the parts in its totals grids).</summary>
    Friend Sub ReopenMain()
        Ui.Run(Sub()
                   Forms.IO.Close()
                   Forms.Main.Close()
                   Mdi.MainToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Saves File > Company Setup with the change made.</summary>
    Friend Sub CompanySetup(ByVal change As Action(Of Global.TelviTix.CompanySetup))
        Ui.Run(Sub()
                   Mdi.CompanySetupToolStripMenuItem.PerformClick()
                   change(Forms.CompanySetup)
                   Forms.CompanySetup.btnSave.PerformClick()
                   Forms.CompanySetup.Close()
               End Sub)
    End Sub

    ''' <summary>Sets Company Setup's Require Operator Badge and reopens Main to take it up.</summary>
    Friend Sub RequireBadge(ByVal required As Boolean)
        CompanySetup(Sub(f) f.chkRequireBadgeScanWI.Checked = required)
        ReopenMain()
    End Sub

    ''' <summary>Answers the SupervisorPassword dialog with the supervisor password.</summary>
    Friend ReadOnly Supervisor As Action(Of Form) = Sub(f)
                                                        Dim d = CType(f, Global.TelviTix.SupervisorPassword)
                                                        d.txtPassword.Text = Mdi.SUPERVISORPASSWORD
                                                        d.OK_Button.PerformClick()
                                                    End Sub

    ''' <summary>Clicks a button of Main as a user does, on its station's tab (under Mono a button on
    ''' a hidden tab ignores clicks). Call on the UI thread.</summary>
    Friend Sub Press(ByVal button As Button)
        Dim page As Control = button
        Do Until TypeOf page Is TabPage
            page = page.Parent
        Loop
        Forms.Main.TabControl1.SelectedTab = CType(page, TabPage)
        button.PerformClick()
    End Sub

    ''' <summary>A new 7-character SAP number no other test uses.</summary>
    Friend Function NewSAP() As String
        lastSAP += 1
        Return (lastSAP Mod 10000000).ToString.PadLeft(7, "0"c)
    End Function

    ''' <summary>Makes an item; returns its ID.</summary>
    Friend Function NewItem(ByVal gmPartNumber As String, Optional ByVal rightSideTrimPlate As Boolean = False, Optional ByVal rearEndCover As Boolean = False) As Long
        Dim sap As String = NewSAP()
        Return Db.Scalar("INSERT INTO Items (SAPNumber,GMPartNumber,ItemNumber,Description,ColorCode,Color,IsRightSideTrimPlate,IsRearEndCover) VALUES (@p0,@p1,@p2,@p3,'C1','Black',@p4,@p5);SELECT scope_identity();",
                         sap, gmPartNumber, "IN-" & sap, "Item " & gmPartNumber, rightSideTrimPlate, rearEndCover)
    End Function

    ''' <summary>Makes a part; returns its ID. Its SAP number is returned in sap.</summary>
    Friend Function NewPart(ByRef sap As String, Optional ByVal itemLinkID As Object = Nothing, Optional ByVal rightSideTrimPlate As Boolean = False, Optional ByVal rearEndCover As Boolean = False) As Long
        sap = NewSAP()
        Return Db.Scalar("INSERT INTO Parts (SAPNumber,LessFinishPartNumber,FinishPartNumber,ColorCode,Color,IsRightSideTrimPlate,IsRearEndCover,ItemLinkID) VALUES (@p0,@p1,@p2,'C1','Black',@p3,@p4,@p5);SELECT scope_identity();",
                         sap, "LF-" & sap, "F-" & sap, rightSideTrimPlate, rearEndCover, itemLinkID)
    End Function

    ''' <summary>Puts an item on a part at a station, picked from bin (0 or 1) when ptl.</summary>
    Friend Sub AddStationItem(ByVal partID As Long, ByVal station As Integer, ByVal itemID As Long, ByVal ptl As Boolean, ByVal scan As Boolean, Optional ByVal bin As Integer = 0)
        Db.Query("INSERT INTO PartStationItemLink (PartID,StationID,ItemID,Qty,PTL,Scan,Test,PTLInputAddress,PTLOutputAddress) VALUES (@p0,@p1,@p2,1,@p3,@p4,0,@p5,@p6)",
                 partID, station, itemID, ptl, scan, If(ptl, station & "1" & bin, ""), If(ptl, station & "2" & bin, ""))
    End Sub

    ''' <summary>Sets a part's torque at a station.</summary>
    Friend Sub AddStationTorque(ByVal partID As Long, ByVal station As Integer, ByVal job1 As Boolean, ByVal job2 As Boolean, ByVal job3 As Boolean)
        Db.Query("INSERT INTO PartStationLink (PartID,StationID,TorqueRequired,TorqueJobOutput1,TorqueJobOutput2,TorqueJobOutput3) VALUES (@p0,@p1,1,@p2,@p3,@p4)",
                 partID, station, CStr(job1), CStr(job2), CStr(job3))
    End Sub

    ''' <summary>Scans a label for qty pieces of the part on the Main tab; returns the new Production IDs.</summary>
    Friend Function Build(ByVal sap As String, ByVal qty As Integer) As List(Of Long)
        Dim before = CLng(Db.Scalar("SELECT ISNULL(MAX(ID),0) FROM Production"))
        Ui.Run(Sub() Ui.Scan(Forms.Main.txtSAPBC, sap & qty.ToString.PadLeft(4, "0"c)), DialogResult.Yes)
        Return Db.Query("SELECT ID FROM Production WHERE ID>@p0 ORDER BY ID", before).Rows.Cast(Of DataRow).Select(Function(r) CLng(r(0))).ToList
    End Function

    ''' <summary>Switches a soft input in the IO form, as a sensor or pick switch does.</summary>
    Friend Sub SetInput(ByVal address As String, ByVal value As Boolean)
        Ui.Run(Sub()
                   Dim grid = Forms.IO.dgInputs
                   Dim row = grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = address)
                   If row Is Nothing Then row = grid.Rows(grid.Rows.Add(address, "False"))
                   ' Typed into the value cell, so the form's CellEndEdit runs as on a user's edit.
                   grid.CurrentCell = row.Cells(1)
                   grid.BeginEdit(True)
                   grid.EditingControl.Text = CStr(value)
                   grid.EndEdit()
               End Sub)
    End Sub

    ''' <summary>The value of a soft output in the IO form ("" when never written).</summary>
    Friend Function Output(ByVal address As String) As String
        Return Ui.Get(Function() CStr(Forms.IO.dgOutputs.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(0).Value) = address).Select(Function(r) r.Cells(1).Value).FirstOrDefault))
    End Function

End Module
