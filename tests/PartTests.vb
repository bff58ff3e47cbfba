''' <summary>Administrative > Part Entry/Edit: part, station items, station torque, alerts, test instructions.</summary>
Public Class PartTests

    ''' <summary>
    ''' Appends the first 8 hex digits of a new GUID to the prefix, so rows made by different tests
    ''' or runs never share a SAP number or a name. The part screen refuses a SAP number that is
    ''' already used.
    ''' </summary>
    Private Shared Function Unique(ByVal prefix As String) As String
        Return prefix & "-" & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ''' <summary>
    ''' The insert and the scope_identity select run as one batch, so the identity read back is the
    ''' one this insert made. It goes through Long to String so it compares directly with ListItem
    ''' IDs and text box values.
    ''' </summary>
    Private Shared Function NewID(ByVal sql As String, ParamArray values() As Object) As String
        Return CStr(CLng(Db.Scalar(sql & ";SELECT scope_identity();", values)))
    End Function

    ''' <summary>Opens the screen afresh through its menu item, so its lists hold the rows made so far.</summary>
    Private Shared Sub OpenScreen()
        ' The login comes first because the form is then opened through the Mdi menu.
        LoginAs("admin", "admin")
        Ui.Run(Sub()
                   ' Every open PartEntryEdit is closed so that the menu click builds the form
                   ' anew and fills its combos from rows the test just inserted. ToList takes a
                   ' copy because closing a form removes it from OpenForms while that collection
                   ' is being walked.
                   For Each f In Application.OpenForms.OfType(Of PartEntryEdit).ToList
                       f.Close()
                   Next
                   Mdi.PartEntryEditToolStripMenuItem.PerformClick()
               End Sub)
        ' Opening the screen must produce no message, the same check each test makes after a save.
        Assert.Empty(Ui.Messages)
    End Sub

    ''' <summary>Selects the combo entry whose ListItem ID is id, as a user picks it.</summary>
    Private Shared Sub Pick(ByVal cb As ComboBox, ByVal id As Object)
        ' FindIndex gives -1 when no ListItem has that ID, which leaves nothing selected and makes
        ' the next assert fail. CStr lets callers pass either a Long or the String that NewID
        ' returns.
        cb.SelectedIndex = cb.Items.Cast(Of ListItem).ToList.FindIndex(Function(i) i.ID = CStr(id))
        Assert.NotEqual(-1, cb.SelectedIndex)
    End Sub

    ''' <summary>Clicks a grid row through the grid's own CellClick.</summary>
    Private Shared Sub ClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        ' The current cell is moved first so that the current row is the clicked one, as after a
        ' real click.
        grid.CurrentCell = grid.Rows(row).Cells(0)
        ' OnCellClick is protected, so it is reached through reflection. Invoking it raises
        ' CellClick, which runs the form's handler that loads the row into the edit fields.
        Dim raise = GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        raise.Invoke(grid, {New DataGridViewCellEventArgs(0, row)})
    End Sub

    ''' <summary>A part made directly, for the tests of its grids.</summary>
    Private Shared Function NewPart() As String
        ' Only the SAP number and the audit columns are filled, so each grid test starts from a
        ' part with no links. The part appears in cmbPart only after OpenScreen.
        Return NewID("INSERT INTO Parts (SAPNumber,EnteredBy,EnteredDate,EditedBy,EditedDate) VALUES (@p0,'test',GETDATE(),'test',GETDATE())", Unique("P"))
    End Function

    <Fact>
    Public Sub PartIsSavedPickedAndEdited()
        ' The SAP number is unique to this test, so the duplicate check below can only match this
        ' test's own part.
        Dim sap = Unique("P")
        Dim itemID = NewID("INSERT INTO Items (SAPNumber) VALUES (@p0)", Unique("I"))
        OpenScreen()

        ' An empty number is refused; a new part is saved and selected.
        Ui.Run(Sub()
                   ' New clears the fields, so this Save meets an empty SAP number and must be
                   ' refused. Single then also fails if the refusal gave more than one message.
                   Dim f = Forms.PartEntryEdit
                   f.btnNew.PerformClick()
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Contains("You must enter a SAP Part Number", Ui.Messages.Single)
        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   f.txtSAPNumber.Text = sap
                   f.txtLessFinishPartNumber.Text = "LF1"
                   f.txtFinishPartNumber.Text = "F1"
                   f.txtColorCode.Text = "C1"
                   f.txtColor.Text = "Red"
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        ' Single fails if the save inserted no row or more than one. EnteredBy is admin, the user
        ' OpenScreen logged in as.
        Dim part = Db.Query("SELECT ID,LessFinishPartNumber,FinishPartNumber,ColorCode,Color,EnteredBy FROM Parts WHERE SAPNumber=@p0", sap).Rows.Cast(Of DataRow).Single
        Dim partID = CStr(part("ID"))
        Assert.Equal({"LF1", "F1", "C1", "Red", "admin"}, {CStr(part(1)), CStr(part(2)), CStr(part(3)), CStr(part(4)), CStr(part(5))})
        ' After the save the form shows the new ID and selects the part; with neither flag set,
        ' the combo text is just the SAP number.
        Assert.Equal({partID, sap}, Ui.Get(Function() {Forms.PartEntryEdit.txtID.Text, Forms.PartEntryEdit.cmbPart.Text}))

        ' A number already used is refused.
        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' New clears txtID, so this Save is an attempt to insert rather than an update
                   ' of the saved part.
                   f.btnNew.PerformClick()
                   f.txtSAPNumber.Text = sap
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Contains("This Part Number is already used", Ui.Messages.Single)
        ' The count stays at 1, which shows that the refused save inserted nothing.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM Parts WHERE SAPNumber=@p0", sap)))

        ' Picking the part loads it and its alert and test instruction grids.
        Dim tiID = NewID("INSERT INTO TestInstructions (Name) VALUES (@p0)", Unique("TI"))
        ' These rows are added after the screen opened; they can only show up because picking the
        ' part queries its grids at that moment.
        Db.Query("INSERT INTO PartAlerts (PartID,Alert,ExpireDate) VALUES (@p0,'Check clips',@p1)", partID, New Date(2040, 1, 1))
        Db.Query("INSERT INTO PartTestInstructionLink (PartID,TestInstructionID,WorkStation,OrderBy) VALUES (@p0,@p1,'AS1',1)", partID, tiID)
        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' The part is still selected from its save, so the selection is cleared first
                   ' to make Pick a real change that loads the part again.
                   f.cmbPart.SelectedIndex = -1
                   Pick(f.cmbPart, partID)
                   Assert.Equal({partID, sap, "LF1", "F1", "C1", "Red"}, {f.txtID.Text, f.txtSAPNumber.Text, f.txtLessFinishPartNumber.Text, f.txtFinishPartNumber.Text, f.txtColorCode.Text, f.txtColor.Text})
                   ' Cells(2) of the alert grid holds the alert text, and Cells(1) of the
                   ' instruction grid holds the workstation.
                   Assert.Equal("Check clips", f.dgAlert.Rows.Cast(Of DataGridViewRow).Single.Cells(2).Value)
                   Assert.Equal("AS1", f.dgTestInstruction.Rows.Cast(Of DataGridViewRow).Single.Cells(1).Value)
               End Sub)

        ' An edit keeps its item link and both flags, and shows them when picked again.
        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' txtID still holds the loaded part, so this Save updates that part rather than
                   ' inserting a new one.
                   f.txtColor.Text = "Blue"
                   f.chkIsRightSideTrimPlate.Checked = True
                   f.chkIsRearEndCover.Checked = True
                   Pick(f.cmbItemLink, itemID)
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        part = Db.Query("SELECT Color,ItemLinkID,IsRightSideTrimPlate,IsRearEndCover FROM Parts WHERE ID=@p0", partID).Rows(0)
        ' Bit columns go through CBool and then CStr to compare with "True"; ItemLinkID as a
        ' String matches itemID from NewID.
        Assert.Equal({"Blue", itemID, "True", "True"}, {CStr(part(0)), CStr(part(1)), CStr(CBool(part(2))), CStr(CBool(part(3)))})
        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' New first, so that Pick is a real selection change and the values shown come
                   ' from the database, not from the fields left over from the edit.
                   f.btnNew.PerformClick()
                   Pick(f.cmbPart, partID)
                   ' With both flags set, the combo text gains only the trim plate suffix.
                   Assert.Equal(sap & " (Right Side Trim Plate)", f.cmbPart.Text)
                   Assert.Equal({"Blue", itemID, "True", "True"}, {f.txtColor.Text, CType(f.cmbItemLink.SelectedItem, ListItem).ID, CStr(f.chkIsRightSideTrimPlate.Checked), CStr(f.chkIsRearEndCover.Checked)})
                   ' New shows neither this part's alerts nor its test instructions.
                   f.btnNew.PerformClick()
                   ' Both grids must be emptied by New, not just the text fields.
                   Assert.Equal({0, 0}, {f.dgAlert.Rows.Count, f.dgTestInstruction.Rows.Count})
               End Sub)
    End Sub

    <Fact>
    Public Sub StationItemsAreAddedLoadedEditedAndDeleted()
        Dim partID = NewPart()
        ' The station and items are inserted directly before OpenScreen, so the combos list them
        ' and the links they get belong to this part alone.
        Dim stationID = NewID("INSERT INTO Stations (Name) VALUES (@p0)", Unique("S"))
        Dim item1 = NewID("INSERT INTO Items (SAPNumber) VALUES (@p0)", Unique("I"))
        Dim item2 = NewID("INSERT INTO Items (SAPNumber) VALUES (@p0)", Unique("I"))
        OpenScreen()
        ' The query runs again on each call, so every check sees the table as it is after the last
        ' action.
        Dim links = Function() Db.Query("SELECT ID,StationID,ItemID,Qty,PTL,Scan,PTLInputAddress,PTLOutputAddress FROM PartStationItemLink WHERE PartID=@p0", partID)

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' The part is picked first; the saved link's PartID must be the selected part,
                   ' since the query filters on partID.
                   Pick(f.cmbPart, partID)
                   Pick(f.cmbStation, stationID)
                   Pick(f.cmbItem, item1)
                   f.txtQty.Text = "2"
                   f.chkPTL.Checked = True
                   f.chkScan.Checked = True
                   f.txtPTLInputAddress.Text = "5"
                   f.txtPTLOutputAddress.Text = "6"
                   f.btnSavePartItem.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal(1, Ui.Get(Function() Forms.PartEntryEdit.dgPartItem.Rows.Count))
        Dim row = links().Rows.Cast(Of DataRow).Single
        ' Qty and the addresses come back as text, and PTL and Scan as bits read through CBool.
        Assert.Equal({stationID, item1, "2", "True", "True", "5", "6"}, {CStr(row(1)), CStr(row(2)), CStr(row(3)), CStr(CBool(row(4))), CStr(CBool(row(5))), CStr(row(6)), CStr(row(7))})

        ' A row click loads it; the edit is saved to the same row.
        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' The row click puts the link's ID into txtPartItemID, so the next Save updates
                   ' that row. chkTest was never set, so it loads False.
                   ClickRow(f.dgPartItem, 0)
                   Assert.Equal({CStr(row(0)), item1, "2", "True", "True", "False", "5", "6"}, {f.txtPartItemID.Text, CType(f.cmbItem.SelectedItem, ListItem).ID, f.txtQty.Text, CStr(f.chkPTL.Checked), CStr(f.chkScan.Checked), CStr(f.chkTest.Checked), f.txtPTLInputAddress.Text, f.txtPTLOutputAddress.Text})
                   Pick(f.cmbItem, item2)
                   f.txtQty.Text = "3"
                   f.chkScan.Checked = False
                   f.txtPTLOutputAddress.Text = "7"
                   f.btnSavePartItem.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        ' Single shows that the edit updated the row rather than adding a second one.
        row = links().Rows.Cast(Of DataRow).Single
        Assert.Equal({item2, "3", "False", "7"}, {CStr(row(2)), CStr(row(3)), CStr(CBool(row(5))), CStr(row(7))})

        ' Deleted after a Yes.
        Ui.Run(Sub()
                   ' The delete asks for confirmation and is answered Yes; after it, neither the
                   ' table nor the grid holds the link.
                   Dim f = Forms.PartEntryEdit
                   ClickRow(f.dgPartItem, 0)
                   f.btnDeletePartItem.PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Empty(links().Rows)
        Assert.Equal(0, Ui.Get(Function() Forms.PartEntryEdit.dgPartItem.Rows.Count))
    End Sub

    <Fact>
    Public Sub StationTorqueIsSavedAndShownAgain()
        Dim partID = NewPart()
        ' Two stations: the first gets a torque row and the second none, so the test can check
        ' that switching stations clears the fields.
        Dim station1 = NewID("INSERT INTO Stations (Name) VALUES (@p0)", Unique("S"))
        Dim station2 = NewID("INSERT INTO Stations (Name) VALUES (@p0)", Unique("S"))
        OpenScreen()

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   Pick(f.cmbPart, partID)
                   ' Picking the station ties the torque row to this part and station.
                   Pick(f.cmbStation, station1)
                   f.chkRequiresTorque.Checked = True
                   f.txtTorqueJobOutput1.Text = "11"
                   f.txtTorqueJobOutput2.Text = "12"
                   f.txtTorqueJobOutput3.Text = "13"
                   f.btnSaveStationTorque.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        Dim row = Db.Query("SELECT StationID,TorqueRequired,TorqueJobOutput1,TorqueJobOutput2,TorqueJobOutput3 FROM PartStationLink WHERE PartID=@p0", partID).Rows.Cast(Of DataRow).Single
        ' TorqueRequired is read back as a bit, and the job outputs as text.
        Assert.Equal({station1, "True", "11", "12", "13"}, {CStr(row(0)), CStr(CBool(row(1))), CStr(row(2)), CStr(row(3)), CStr(row(4))})

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' A station with no link must show an empty link ID, torque off and empty
                   ' outputs, so no value carries over from the previous station. Picking station1
                   ' again must reload its saved row.
                   Pick(f.cmbStation, station2)
                   Assert.Equal({"", "False", ""}, {f.txtPartStationLinkID.Text, CStr(f.chkRequiresTorque.Checked), f.txtTorqueJobOutput1.Text})
                   Pick(f.cmbStation, station1)
                   Assert.Equal({"True", "11", "12", "13"}, {CStr(f.chkRequiresTorque.Checked), f.txtTorqueJobOutput1.Text, f.txtTorqueJobOutput2.Text, f.txtTorqueJobOutput3.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub AlertsAreAddedLoadedEditedAndDeleted()
        Dim partID = NewPart()
        ' The second part is for the case below where an alert is saved after switching parts.
        Dim otherID = NewPart()
        OpenScreen()
        Dim alerts = Function() Db.Query("SELECT ID,Alert,ExpireDate FROM PartAlerts WHERE PartID=@p0", partID)

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   Pick(f.cmbPart, partID)
                   ' Line.Press notes that under Mono a button on a hidden tab ignores clicks, so
                   ' the alerts tab is shown before its Save is clicked.
                   f.TabControl1.SelectedTab = f.TabPage2
                   f.dtAlertExpire.Value = New Date(2035, 6, 15)
                   f.txtAlert.Text = "Use the new clips"
                   f.btnSaveAlert.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal(1, Ui.Get(Function() Forms.PartEntryEdit.dgAlert.Rows.Count))
        Dim row = alerts().Rows.Cast(Of DataRow).Single
        Assert.Equal("Use the new clips", row(1))
        ' Equality with a midnight value shows that the stored expiry carries no time of day.
        Assert.Equal(New Date(2035, 6, 15), CDate(row(2)))

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ClickRow(f.dgAlert, 0)
                   ' The picker is compared as yyyy-MM-dd, so any time of day it holds does not
                   ' matter.
                   Assert.Equal({CStr(row(0)), "Use the new clips", "2035-06-15"}, {f.txtAlertID.Text, f.txtAlert.Text, f.dtAlertExpire.Value.ToString("yyyy-MM-dd")})
                   f.dtAlertExpire.Value = New Date(2036, 1, 2)
                   f.txtAlert.Text = "Clips changed back"
                   f.btnSaveAlert.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        ' Single shows that the edit replaced the text and date in the same row.
        row = alerts().Rows.Cast(Of DataRow).Single
        Assert.Equal("Clips changed back", row(1))
        Assert.Equal(New Date(2036, 1, 2), CDate(row(2)))

        ' An alert picked on this part and then saved on another part is added to the other part.
        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' The click fills txtAlertID with this part's alert, yet the save after
                   ' switching parts must add a new row for the other part. Picking partID at the
                   ' end reloads this part's grid for the delete below.
                   ClickRow(f.dgAlert, 0)
                   Pick(f.cmbPart, otherID)
                   f.txtAlert.Text = "Other part's clips"
                   f.btnSaveAlert.PerformClick()
                   Pick(f.cmbPart, partID)
               End Sub)
        Assert.Empty(Ui.Messages)
        ' The first part's alert keeps its text, so the save did not overwrite the row that was
        ' clicked.
        Assert.Equal("Clips changed back", alerts().Rows.Cast(Of DataRow).Single()(1))
        Assert.Equal("Other part's clips", CStr(Db.Scalar("SELECT Alert FROM PartAlerts WHERE PartID=@p0", otherID)))

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' The grid was reloaded for partID, so row 0 is its single alert.
                   ClickRow(f.dgAlert, 0)
                   f.btnDeleteAlert.PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Empty(alerts().Rows)
        Assert.Equal(0, Ui.Get(Function() Forms.PartEntryEdit.dgAlert.Rows.Count))
    End Sub

    <Fact>
    Public Sub TestInstructionLinksAreAddedLoadedEditedAndDeleted()
        Dim partID = NewPart()
        ' The name is kept because the station combo and the WorkStation column hold station
        ' names, not IDs.
        Dim stationName = Unique("S")
        NewID("INSERT INTO Stations (Name) VALUES (@p0)", stationName)
        Dim ti1 = NewID("INSERT INTO TestInstructions (Name) VALUES (@p0)", Unique("TI"))
        Dim ti2 = NewID("INSERT INTO TestInstructions (Name) VALUES (@p0)", Unique("TI"))
        OpenScreen()
        Dim links = Function() Db.Query("SELECT ID,TestInstructionID,WorkStation,OrderBy FROM PartTestInstructionLink WHERE PartID=@p0", partID)

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   Pick(f.cmbPart, partID)
                   ' The instructions tab is shown first, for the same reason as the alerts tab.
                   f.TabControl1.SelectedTab = f.TabPage3
                   Pick(f.cmbTestInstructions, ti1)
                   ' The station is chosen by its exact name; FindStringExact gives -1 if the
                   ' combo lacks it.
                   f.cmbTestInstructionStation.SelectedIndex = f.cmbTestInstructionStation.FindStringExact(stationName)
                   f.txtTestInstructionOrder.Text = "902"
                   f.btnSaveTestInstruction.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal(1, Ui.Get(Function() Forms.PartEntryEdit.dgTestInstruction.Rows.Count))
        ' OrderBy is read back as a string to compare with the "902" typed in.
        Dim row = links().Rows.Cast(Of DataRow).Single
        Assert.Equal({ti1, stationName, "902"}, {CStr(row(1)), CStr(row(2)), CStr(row(3))})

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ' The row click must load the link ID, the instruction, the station name and
                   ' the order.
                   ClickRow(f.dgTestInstruction, 0)
                   Assert.Equal({CStr(row(0)), ti1, stationName, "902"}, {f.txtTestInstructionID.Text, CType(f.cmbTestInstructions.SelectedItem, ListItem).ID, f.cmbTestInstructionStation.Text, f.txtTestInstructionOrder.Text})
                   Pick(f.cmbTestInstructions, ti2)
                   f.txtTestInstructionOrder.Text = "905"
                   f.btnSaveTestInstruction.PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        ' Single shows that the edit updated the same link row.
        row = links().Rows.Cast(Of DataRow).Single
        Assert.Equal({ti2, stationName, "905"}, {CStr(row(1)), CStr(row(2)), CStr(row(3))})

        Ui.Run(Sub()
                   Dim f = Forms.PartEntryEdit
                   ClickRow(f.dgTestInstruction, 0)
                   ' The delete is confirmed with Yes; after it, the table and the grid must both
                   ' be empty.
                   f.btnDeleteTestInstruction.PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Empty(links().Rows)
        Assert.Equal(0, Ui.Get(Function() Forms.PartEntryEdit.dgTestInstruction.Rows.Count))
    End Sub

End Class
