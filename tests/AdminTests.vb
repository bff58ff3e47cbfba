''' <summary>Admin screens: Item, Station, Test Instructions, User and Label Format entry/edit.</summary>
Public Class AdminTests
    Implements IDisposable

    ''' <summary>Closes the screens a test opened and lets the windows under them repaint now, not while the run unloads.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The matching forms are copied into a list before any is disposed, because disposing a
        ' form removes it from Application.OpenForms, and the Where query is lazy, so disposing
        ' while it still walks the live collection would throw.
        Ui.Run(Sub()
                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is Global.TelviTix.ItemEntryEdit OrElse TypeOf x Is Global.TelviTix.StationEntryEdit OrElse
                                                                               TypeOf x Is Global.TelviTix.TestInstructionEntryEdit OrElse TypeOf x Is Global.TelviTix.UserEntryEdit OrElse TypeOf x Is Global.TelviTix.LabelFormatEntryEdit).ToList
                       f.Dispose()
                   Next
                   Application.DoEvents()
               End Sub)
    End Sub

    ''' <summary>
    ''' "N" formats the GUID as 32 hex digits with no hyphens, and the first 8 are kept. Each test
    ''' then gets its own SAP numbers, names and logins, for example "IT-" plus 8 characters, so
    ''' rows left by earlier runs do not collide with the unique checks these tests trigger.
    ''' </summary>
    Private Shared Function Tag() As String
        Return Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Opens a screen from its menu item on a fresh default instance.</summary>
    Private Shared Sub Open(ByVal menu As Func(Of ToolStripMenuItem), ByVal screen As Func(Of Form))
        LoginAs("admin", "admin")
        ' The screen is disposed before the menu is clicked, so the click has to build a new
        ' instance, and no typed text or selection from an earlier test carries over.
        Ui.Run(Sub() screen().Dispose())
        Ui.Run(Sub() menu().PerformClick())
        ' The message asserts in each test read Ui.Messages right after this, for example with
        ' Single, so nothing may be raised while the screen opens.
        Assert.Empty(Ui.Messages)
    End Sub

    ''' <summary>Selects the ListItem with this ID in a combo, as picking it does.</summary>
    Private Shared Sub Pick(ByVal cb As ComboBox, ByVal id As Object)
        ' FindIndex gives -1 when no item has the ID, and setting SelectedIndex to -1 only clears
        ' the selection. The ID goes through CStr because callers pass both text box strings and
        ' database scalars such as the result of scope_identity.
        cb.SelectedIndex = cb.Items.Cast(Of ListItem).ToList.FindIndex(Function(i) i.ID = CStr(id))
    End Sub

    <Fact>
    Public Sub ItemIsSavedLoadedAndEdited()
        Dim sap = "IT-" & Tag()
        Open(Function() Mdi.ItemEntryEditToolStripMenuItem, Function() Forms.ItemEntryEdit)
        Dim id = Ui.Get(Function()
                            Dim f = Forms.ItemEntryEdit
                            f.btnNew.PerformClick()
                            f.txtSAPNumber.Text = sap
                            f.txtGMPartNumber.Text = "GM1"
                            f.txtItemNumber.Text = "IN1"
                            f.txtDescription.Text = "Bolt"
                            f.txtColorCode.Text = "C9"
                            f.txtColor.Text = "Black"
                            f.chkIsRearEndCover.Checked = True
                            f.btnSave.PerformClick()
                            ' After the save, the combo's selected item carries the same ID that
                            ' txtID shows, so the new item is chosen in the list.
                            Assert.Equal(f.txtID.Text, CType(f.cmbItem.SelectedItem, ListItem).ID)
                            Return f.txtID.Text
                        End Function)
        Assert.Empty(Ui.Messages)
        ' The SAP number was made unique by Tag, so this lookup finds exactly the row the save
        ' created.
        Assert.Equal(id, CStr(Db.Scalar("SELECT ID FROM Items WHERE SAPNumber=@p0", sap)))

        Dim shown = Ui.Get(Function()
                               Dim f = Forms.ItemEntryEdit
                               f.btnNew.PerformClick()
                               ' New is clicked before the ID is picked, so the values read back
                               ' come from selecting the item, not from what was typed above.
                               Pick(f.cmbItem, id)
                               ' Only the text before the first space of txtEnteredBy is compared,
                               ' which keeps the check to the user name whatever follows it.
                               Return {f.txtID.Text, f.txtSAPNumber.Text, f.txtGMPartNumber.Text, f.txtItemNumber.Text, f.txtDescription.Text, f.txtColorCode.Text, f.txtColor.Text,
                                       CStr(f.chkIsRearEndCover.Checked), CStr(f.chkIsRightSideTrimPlate.Checked), f.txtEnteredBy.Text.Split(" "c)(0)}
                           End Function)
        ' IsRightSideTrimPlate must read False because only the rear-end cover box was ticked
        ' before the first save.
        Assert.Equal({id, sap, "GM1", "IN1", "Bolt", "C9", "Black", "True", "False", "admin"}, shown)

        ' The item is still loaded from the previous step, so this save edits it rather than
        ' creating a new one.
        Ui.Run(Sub()
                   Forms.ItemEntryEdit.txtDescription.Text = "Long bolt"
                   Forms.ItemEntryEdit.chkIsRightSideTrimPlate.Checked = True
                   Forms.ItemEntryEdit.btnSave.PerformClick()
               End Sub)
        Dim row = Db.Query("SELECT Description,IsRightSideTrimPlate FROM Items WHERE SAPNumber=@p0", sap).Rows
        ' A single row for the SAP number shows that the second save updated the loaded item
        ' instead of inserting a copy.
        Assert.Equal(1, row.Count)
        ' CBool followed by CStr turns the stored bit into "True" or "False", so it can be
        ' compared as text.
        Assert.Equal({"Long bolt", "True"}, {CStr(row(0)(0)), CStr(CBool(row(0)(1)))})
    End Sub

    <Fact>
    Public Sub ItemNeedsAUniqueSAPNumber()
        Dim sap = "ID-" & Tag()
        ' A row already holding this SAP number makes the second save below run into the duplicate
        ' check.
        Db.Query("INSERT INTO Items (SAPNumber) VALUES (@p0)", sap)
        Open(Function() Mdi.ItemEntryEditToolStripMenuItem, Function() Forms.ItemEntryEdit)
        Ui.Run(Sub()
                   Forms.ItemEntryEdit.btnNew.PerformClick()
                   Forms.ItemEntryEdit.txtDescription.Text = "No number"
                   Forms.ItemEntryEdit.btnSave.PerformClick()
               End Sub)
        ' Single also fails if the empty-number save raised more than one message.
        Assert.Equal("You must enter a SAP Part Number before saving.", Ui.Messages.Single)
        ' The rejected save must not have written its description.
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM Items WHERE Description='No number'")))

        Ui.Run(Sub()
                   Forms.ItemEntryEdit.txtSAPNumber.Text = sap
                   Forms.ItemEntryEdit.btnSave.PerformClick()
               End Sub)
        ' Single here expects only the duplicate message from this run, and the count of 1 below
        ' shows that no second row was added.
        Assert.Contains("already used", Ui.Messages.Single)
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM Items WHERE SAPNumber=@p0", sap)))
        ' The empty txtID shows the rejected save gave the form no ID.
        Assert.Equal("", Ui.Get(Function() Forms.ItemEntryEdit.txtID.Text))
    End Sub

    <Fact>
    Public Sub StationIsSavedLoadedAndEdited()
        Dim name = "ST-" & Tag()
        Open(Function() Mdi.StationEntryEditToolStripMenuItem, Function() Forms.StationEntryEdit)
        Dim id = Ui.Get(Function()
                            Dim f = Forms.StationEntryEdit
                            f.txtName.Text = name
                            f.txtAlarmOutputAddress.Text = "1"
                            f.txtCartReleaseOutputAddress.Text = "2"
                            f.txtCartClearInputAddress.Text = "3"
                            f.txtTorqueJobAddressOutput1.Text = "4"
                            f.txtTorqueJobAddressOutput2.Text = "5"
                            f.txtTorqueJobAddressOutput3.Text = "6"
                            f.txtTorqueJobStartOutputAddress.Text = "7"
                            f.txtTorqueJobPassInputAddress.Text = "8"
                            f.txtFileSuffix.Text = "_S9"
                            f.btnSave.PerformClick()
                            Return f.txtID.Text
                        End Function)
        Assert.Empty(Ui.Messages)
        Dim row = Db.Query("SELECT ID,AlarmOutputAddress,CartReleaseOutputAddress,CartClearInputAddress,TorqueJobOutputAddress1,TorqueJobOutputAddress2,TorqueJobOutputAddress3,TorqueJobStartOutputAddress,TorqueJobPassInputAddress,FileSuffix FROM Stations WHERE Name=@p0", name).Rows(0)
        ' Every column goes through CStr so that integer and text columns compare with the typed
        ' strings. The SELECT lists the columns in the same order as the expected array, with ID
        ' first.
        Assert.Equal({id, "1", "2", "3", "4", "5", "6", "7", "8", "_S9"}, row.ItemArray.Select(Function(v) CStr(v)).ToArray)

        ' Reopening disposes the screen and builds a new one, so the values checked next are
        ' loaded by picking the station, not left over from typing.
        Open(Function() Mdi.StationEntryEditToolStripMenuItem, Function() Forms.StationEntryEdit)
        Dim shown = Ui.Get(Function()
                               Dim f = Forms.StationEntryEdit
                               Pick(f.cmbItem, id)
                               Return {f.txtID.Text, f.txtName.Text, f.txtAlarmOutputAddress.Text, f.txtCartReleaseOutputAddress.Text, f.txtCartClearInputAddress.Text, f.txtTorqueJobAddressOutput1.Text,
                                       f.txtTorqueJobAddressOutput2.Text, f.txtTorqueJobAddressOutput3.Text, f.txtTorqueJobStartOutputAddress.Text, f.txtTorqueJobPassInputAddress.Text, f.txtFileSuffix.Text}
                           End Function)
        Assert.Equal({id, name, "1", "2", "3", "4", "5", "6", "7", "8", "_S9"}, shown)

        Dim edited = Ui.Get(Function()
                                Dim f = Forms.StationEntryEdit
                                f.txtFileSuffix.Text = "_S10"
                                f.btnSave.PerformClick()
                                Return f.txtEditedBy.Text
                            End Function)
        Assert.Equal("_S10", CStr(Db.Scalar("SELECT FileSuffix FROM Stations WHERE ID=@p0", id)))
        ' The edited-by box is expected to read "admin - " followed by EditedDate as CStr formats
        ' it, so the form and CStr must render the date the same way.
        Assert.Equal("admin - " & CStr(Db.Scalar("SELECT EditedDate FROM Stations WHERE ID=@p0", id)), edited)
    End Sub

    <Fact>
    Public Sub TestInstructionIsSavedLoadedEditedAndBrowsed()
        Dim name = "TI-" & Tag()
        Dim pdf = System.IO.Path.Combine(System.IO.Path.GetTempPath, name & ".pdf")
        ' The file only needs to exist for the dialog to accept it, so it holds just a PDF header
        ' line.
        System.IO.File.WriteAllText(pdf, "%PDF-1.4")
        ' The instruction folder is pointed at the temp folder where the file lies, and
        ' txtFileName is then expected to hold only the file name (see the assert on txtFileName
        ' below).
        Global.TelviTix.My.MySettings.Default.TestInstructionFolder = System.IO.Path.GetTempPath
        Open(Function() Mdi.TestInstructionsEntryEditToolStripMenuItem, Function() Forms.TestInstructionEntryEdit)
        ' Mono's OpenFileDialog runs its own modal form: type the path in its file name box and press Open.
        Dim chooseFile As Action(Of Form) = Sub(dialogForm)
                                                Dim d As FileDialog = Forms.TestInstructionEntryEdit.OpenFileDialog1
                                                ' The dialog's private fields are read by
                                                ' reflection. If a field is absent, GetField returns
                                                ' Nothing and the GetValue call throws.
                                                Dim field = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d)
                                                CType(field("fileNameComboBox"), ComboBox).Text = pdf
                                                CType(field("openSaveButton"), Button).PerformClick()
                                            End Sub
        Dim id = ""
        Try
            Ui.Run(Sub()
                       Dim f = Forms.TestInstructionEntryEdit
                       f.btnNew.PerformClick()
                       f.txtName.Text = name
                       ' chooseFile is passed with this run and receives the dialog's form, which
                       ' the Browse click opens.
                       f.btnBrowse.PerformClick()
                   End Sub, chooseFile)
            id = Ui.Get(Function()
                            Dim f = Forms.TestInstructionEntryEdit
                            Assert.Equal(name & ".pdf", f.txtFileName.Text)
                            f.btnSave.PerformClick()
                            Return f.txtID.Text
                        End Function)
        Finally
            ' The temp PDF is removed even when a step fails. Only its name was stored, so the row
            ' does not depend on the file.
            System.IO.File.Delete(pdf)
        End Try
        Assert.Empty(Ui.Messages)
        ' Matching on both ID and Name ties the returned ID to the row saved under this test's
        ' name.
        Assert.Equal(name & ".pdf", CStr(Db.Scalar("SELECT FileName FROM TestInstructions WHERE ID=@p0 AND Name=@p1", id, name)))

        Dim shown = Ui.Get(Function()
                               Dim f = Forms.TestInstructionEntryEdit
                               f.btnNew.PerformClick()
                               Pick(f.cmbItem, id)
                               Return {f.txtID.Text, f.txtName.Text, f.txtFileName.Text, f.txtEntered.Text.Split(" "c)(0)}
                           End Function)
        Assert.Equal({id, name, name & ".pdf", "admin"}, shown)
        Ui.Run(Sub()
                   ' The file name is changed directly, without browsing, and saved over the
                   ' loaded instruction.
                   Forms.TestInstructionEntryEdit.txtFileName.Text = "other.pdf"
                   Forms.TestInstructionEntryEdit.btnSave.PerformClick()
               End Sub)
        ' A count of 1 for the name with the new file name shows the row was updated in place.
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM TestInstructions WHERE Name=@p0 AND FileName='other.pdf'", name)))
    End Sub

    <Fact>
    Public Sub TestInstructionDeleteAndRequiredFields()
        Dim name = "TD-" & Tag()
        ' scope_identity returns the new identity as a numeric value, so freeID is an Object,
        ' which Pick and the queries accept and Pick turns into text.
        Dim freeID = Db.Scalar("INSERT INTO TestInstructions (Name,FileName) VALUES (@p0,'a.pdf');SELECT scope_identity();", name)
        Dim linkedID = Db.Scalar("INSERT INTO TestInstructions (Name,FileName) VALUES (@p0,'b.pdf');SELECT scope_identity();", name & "L")
        ' The link row makes linkedID referenced, so its delete has to be refused.
        Db.Query("INSERT INTO PartTestInstructionLink (TestInstructionID) VALUES (@p0)", linkedID)
        Open(Function() Mdi.TestInstructionsEntryEditToolStripMenuItem, Function() Forms.TestInstructionEntryEdit)

        Ui.Run(Sub()
                   Pick(Forms.TestInstructionEntryEdit.cmbItem, freeID)
                   Forms.TestInstructionEntryEdit.btnDelete.PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM TestInstructions WHERE ID=@p0", freeID)))
        ' The deleted ID must also be gone from the combo's list.
        Assert.DoesNotContain(Ui.Get(Function() Forms.TestInstructionEntryEdit.cmbItem.Items.Cast(Of ListItem).Select(Function(i) i.ID).ToList), Function(i) i = CStr(freeID))

        Ui.Run(Sub()
                   Pick(Forms.TestInstructionEntryEdit.cmbItem, linkedID)
                   Forms.TestInstructionEntryEdit.btnDelete.PerformClick()
               End Sub, DialogResult.Yes, DialogResult.OK)
        Assert.Contains("cannot be deleted", Ui.Messages.Last)
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM TestInstructions WHERE ID=@p0", linkedID)))

        Ui.Run(Sub()
                   Dim f = Forms.TestInstructionEntryEdit
                   f.btnNew.PerformClick()
                   f.txtName.Text = name & "N"
                   ' The first save has a name but no file name; the second has a file name but no
                   ' name. Each must give the same message, hence the count of 2 below.
                   f.btnSave.PerformClick()
                   f.txtName.Text = ""
                   f.txtFileName.Text = "c.pdf"
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(2, Ui.Messages.Where(Function(m) m = "You must enter a Name and File Name before saving.").Count)
        ' Neither incomplete save may have stored a row.
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM TestInstructions WHERE FileName='c.pdf' OR Name=@p0", name & "N")))
    End Sub

    <Fact>
    Public Sub UserIsSavedWithPermissionsLoadedAndDeleted()
        Dim login = "u" & Tag()
        Open(Function() Mdi.UserEntryEditToolStripMenuItem, Function() Forms.UserEntryEdit)
        Dim lists = Ui.Get(Function() {Forms.UserEntryEdit.cmbSelectUser.Items.Count, Forms.UserEntryEdit.cmbType.Items.Count, Forms.UserEntryEdit.cmbState.Items.Count, Forms.UserEntryEdit.lstPermissions.Items.Count})
        ' Each list's item count is compared with the row count of its table. [User] is bracketed
        ' because USER is a reserved word in SQL Server.
        Assert.Equal({"[User]", "UserType", "States", "Permission"}.Select(Function(t) CInt(Db.Scalar("SELECT COUNT(*) FROM " & t))).ToArray, lists)

        Dim granted = {"Item Entry/Edit", "Label Format Edit"}
        Dim id = Ui.Get(Function()
                            Dim f = Forms.UserEntryEdit
                            f.btnNew.PerformClick()
                            f.txtName.Text = "Pat " & login
                            f.txtCity.Text = "Flint"
                            f.cmbState.Text = "MI"
                            f.cmbType.Text = "Operator"
                            f.txtUserName.Text = login
                            f.txtPassword.Text = "pw"
                            For Each p In granted
                                ' The permission is found by its display text. A name that is not
                                ' in the list gives -1, and SetItemChecked then throws.
                                f.lstPermissions.SetItemChecked(f.lstPermissions.Items.IndexOf(p), True)
                            Next
                            f.btnSave.PerformClick()
                            Return f.lblID.Text
                        End Function)
        Assert.Empty(Ui.Messages)
        ' The password is compared as typed, so it must be stored exactly as entered.
        Assert.Equal({"Pat " & login, "Flint", "MI", "Operator", "pw"}, Db.Query("SELECT Name,City,State,Type,Password FROM [User] WHERE ID=@p0 AND UserName=@p1", id, login).Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray)
        ' ORDER BY Name puts the rows in the same order as granted, which is already alphabetical.
        Assert.Equal(granted, Db.Query("SELECT Permission.Name FROM UserPermissions JOIN Permission ON Permission.ID=UserPermissions.PermissionID WHERE UserID=@p0 ORDER BY Permission.Name", id).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)

        Dim shown = Ui.Get(Function()
                               Dim f = Forms.UserEntryEdit
                               f.btnNew.PerformClick()
                               ' The index is looked up in cmbUserID, which holds the IDs as Long
                               ' values, and applied to cmbSelectUser. The two combos must
                               ' therefore list users in the same order.
                               f.cmbSelectUser.SelectedIndex = f.cmbUserID.Items.IndexOf(CLng(id))
                               Return {f.lblID.Text, f.txtName.Text, f.txtCity.Text, f.cmbState.Text, f.cmbType.Text, f.txtUserName.Text, f.txtPassword.Text,
                                       String.Join(",", f.lstPermissions.CheckedItems.Cast(Of Object))}
                           End Function)
        Assert.Equal({id, "Pat " & login, "Flint", "MI", "Operator", login, "pw", String.Join(",", granted)}, shown)

        Ui.Run(Sub() Forms.UserEntryEdit.btnDelete.PerformClick(), DialogResult.Yes)
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM [User] WHERE ID=@p0", id)))
        ' After the delete, the form shows no ID and the ID list no longer holds the user.
        Assert.Equal("", Ui.Get(Function() Forms.UserEntryEdit.lblID.Text))
        Assert.False(Ui.Get(Function() Forms.UserEntryEdit.cmbUserID.Items.Contains(CLng(id))))
    End Sub

    <Fact>
    Public Sub UserNeedsRequiredFieldsAndAFreeUsername()
        Open(Function() Mdi.UserEntryEditToolStripMenuItem, Function() Forms.UserEntryEdit)
        Dim before = CInt(Db.Scalar("SELECT COUNT(*) FROM [User]"))
        Ui.Run(Sub()
                   Dim f = Forms.UserEntryEdit
                   f.btnNew.PerformClick()
                   f.txtName.Text = "Second Admin"
                   ' "admin" is the login this test signed in with, so it is already taken.
                   f.txtUserName.Text = "admin"
                   f.txtPassword.Text = "x"
                   ' The first save lacks a Type and gets the required-fields message. The second
                   ' has all four fields and reaches the username check.
                   f.btnSave.PerformClick()
                   f.cmbType.Text = "Admin"
                   f.btnSave.PerformClick()
               End Sub)
        ' Both messages must appear exactly, and in this order.
        Assert.Equal({"Name, Type, Username, and Password are required before saving.", "This Username is already being used. Usernames must be unique."}, Ui.Messages)
        Assert.Equal(before, CInt(Db.Scalar("SELECT COUNT(*) FROM [User]")))

        ' With the database unreachable, its error is shown and not a username in use.
        Dim connection = Ui.Get(Function() Mdi.DBConn.ConnectionString)
        Ui.Run(Sub()
                   ' Port 1 on loopback with a 2-second timeout makes the connection fail quickly.
                   ' The real connection string is put back within the same run.
                   Mdi.DBConn.ConnectionString = "Data Source=127.0.0.1,1;Initial Catalog=TelviTix;User ID=sa;Password=x;Connect Timeout=2"
                   Forms.UserEntryEdit.txtUserName.Text = "free-" & Tag()
                   Forms.UserEntryEdit.btnSave.PerformClick()
                   Mdi.DBConn.ConnectionString = connection
               End Sub)
        ' Only a database error, not the username-taken message, may come from the unreachable
        ' database.
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("This Username"))
    End Sub

    <Fact>
    Public Sub LabelFormatsLoadSaveAndTestPrint()
        ' The three label texts are kept in the same order as the combo's entries (indexes 0 to
        ' 2), both for the load check below and to restore afterwards.
        Dim saved = Db.Query("SELECT BuildLabelText,RightSideTrimPlateLabelText,RearEndCoverLabelText FROM CompanySetup").Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray
        Dim settings = Global.TelviTix.My.MySettings.Default
        Dim printer = settings.LabelPrinter
        Dim file = System.IO.Path.GetTempFileName
        Open(Function() Mdi.LabelFormatEditToolStripMenuItem, Function() Forms.LabelFormatEntryEdit)
        Try
            ' Saving before a label is chosen saves nothing.
            Ui.Run(Sub() Forms.LabelFormatEntryEdit.btnSave.PerformClick())
            Assert.Contains("Choose a label", Ui.Messages.Single)
            For i = 0 To 2
                ' n copies i so the lambda works with this pass's value.
                Dim n = i
                Assert.Equal(saved(n), Ui.Get(Function()
                                                  Forms.LabelFormatEntryEdit.cmbItem.SelectedIndex = n
                                                  Return Forms.LabelFormatEntryEdit.txtLabelData.Text
                                              End Function))
            Next

            ' The template holds every placeholder, so the test print must fill each one.
            Dim template = "#SAPNUMBER#|#LESSFINISHPN#|#FINISHPN#|#COLORCODE#|#COLOR#|#GMPARTNUMBER#|#ITEMNUMBER#|#ITEMDESC#|#SERIALNUMBER#|#XOFY#|#PRINTEDBY#|#PRINTDATE#"
            ' The printer setting is pointed at a temp file, so the test print can be read back as
            ' text.
            settings.LabelPrinter = file
            Ui.Run(Sub()
                       Dim f = Forms.LabelFormatEntryEdit
                       ' Index 1 is the right-side trim plate label, the middle column in the row
                       ' checked below.
                       f.cmbItem.SelectedIndex = 1
                       f.txtLabelData.Text = template
                       f.btnSave.PerformClick()
                       f.btnTest.PerformClick()
                   End Sub)
            Assert.Empty(Ui.Messages)
            Assert.Equal({saved(0), template, saved(2)}, Db.Query("SELECT BuildLabelText,RightSideTrimPlateLabelText,RearEndCoverLabelText FROM CompanySetup").Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray)
            ' The print is expected to fill each field with its own name without the # marks, the
            ' serial with ten zeros, the count with "1 of 10", the user with admin, and the date
            ' with today's date as CStr formats it.
            Assert.Equal("SAPNUMBER|LESSFINISHPN|FINISHPN|COLORCODE|COLOR|GMPARTNUMBER|ITEMNUMBER|ITEMDESC|0000000000|1 of 10|admin|" & CStr(Now.Date), System.IO.File.ReadAllText(file))
        Finally
            settings.LabelPrinter = printer
            System.IO.File.Delete(file)
            ' Only the right-side trim plate column was changed, so it is the only one restored.
            Db.Query("UPDATE CompanySetup SET RightSideTrimPlateLabelText=@p0", saved(1))
        End Try
    End Sub

End Class
