''' <summary>Start, login, permissions, Company Setup, Workstation Setup and About.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartLoadsCompanySetupAndShowsLogin()
        Ui.EnsureStarted()
        ' These values are expected from the test setup's Company Setup.
        Assert.Equal({"127.0.0.1", "65000", "65001"}, Ui.Get(Function() {Mdi.SERVERLISTENINGIPAddress, CStr(Mdi.SERVERLISTENINGPORT), CStr(Mdi.CLIENTLISTENINGPORT)}))
        Assert.Equal(CStr(Db.Scalar("SELECT WagoIP FROM CompanySetup")), Ui.Get(Function() Mdi.WAGOIP))
        Assert.True(Ui.LoginShownAtStart)
    End Sub

    <Fact>
    Public Sub AdminLogsInAndWrongPasswordIsRefused()
        ' The menu is disabled first, so the assertion can show that a failed login leaves it
        ' disabled.
        Ui.Run(Sub() Mdi.MenuStrip.Enabled = False)
        LoginAs("admin", "wrong")
        Assert.Contains("Invalid User Name or Password", Ui.Messages.Single)
        Assert.False(Ui.Get(Function() Mdi.MenuStrip.Enabled))

        LoginAs("admin", "admin")
        Assert.True(Ui.Get(Function() Mdi.MenuStrip.Enabled))
        Assert.Equal("admin", Ui.Get(Function() Mdi.ToolStripStatusLabel.Text))

        ' With the database unreachable, its error is shown and not an invalid login.
        Dim connection = Ui.Get(Function() Mdi.DBConn.ConnectionString)
        ' Port 1 on loopback cannot answer, and Connect Timeout=2 keeps the failing login short.
        Ui.Run(Sub() Mdi.DBConn.ConnectionString = "Data Source=127.0.0.1,1;Initial Catalog=TelviTix;User ID=sa;Password=x;Connect Timeout=2")
        Try
            LoginAs("admin", "admin")
            Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Error connecting to Database"))
            Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("Invalid User Name"))
        Finally
            ' The original connection string is restored even if an assertion fails.
            Ui.Run(Sub() Mdi.DBConn.ConnectionString = connection)
        End Try
    End Sub

    <Fact>
    Public Sub LoginTimerLogsInAsWIAndOpensTheViewer()
        Ui.Run(Sub()
                   Forms.Login.MdiParent = Mdi
                   Forms.Login.Show()
               End Sub)
        ' The wait is allowed 15 seconds for the login form's timer to log in as WI and open the
        ' viewer.
        Assert.True(Ui.WaitFor(Function() Mdi.CURRENTUSER = "WI" AndAlso Forms.WorkInstructionViewer.Visible, 15))
        Ui.Run(Sub() Forms.WorkInstructionViewer.Close())
    End Sub

    <Fact>
    Public Sub MenusPassThePermissionGate()
        LoginAs("admin", "admin")
        ' The pairs are built on the UI thread and typed as Object, then cast back to Tuple in the
        ' loop.
        Dim screens = Ui.Get(Function() New Object() {
            Tuple.Create(Mdi.CompanySetupToolStripMenuItem, CType(Forms.CompanySetup, Form)),
            Tuple.Create(Mdi.UserEntryEditToolStripMenuItem, CType(Forms.UserEntryEdit, Form)),
            Tuple.Create(Mdi.PartEntryEditToolStripMenuItem, CType(Forms.PartEntryEdit, Form)),
            Tuple.Create(Mdi.TestInstructionsEntryEditToolStripMenuItem, CType(Forms.TestInstructionEntryEdit, Form)),
            Tuple.Create(Mdi.ItemEntryEditToolStripMenuItem, CType(Forms.ItemEntryEdit, Form)),
            Tuple.Create(Mdi.StationEntryEditToolStripMenuItem, CType(Forms.StationEntryEdit, Form)),
            Tuple.Create(Mdi.LabelFormatEditToolStripMenuItem, CType(Forms.LabelFormatEntryEdit, Form))})
        For Each s As Tuple(Of ToolStripMenuItem, Form) In screens
            Ui.Run(Sub() s.Item1.PerformClick())
            Assert.Empty(Ui.Messages)
            ' The menu text is the failure message, naming the screen that did not open.
            Assert.True(Ui.Get(Function() s.Item2.Visible), s.Item1.Text)
        Next

        ' The clerk gets a single permission, Item Entry/Edit.
        Dim userID = Db.Scalar("INSERT INTO [User] (Name,Type,UserName,Password) VALUES ('Item Clerk','Operator','clerk','clerk');SELECT scope_identity();")
        Db.Query("INSERT INTO UserPermissions VALUES (@p0,(SELECT ID FROM Permission WHERE Name='Item Entry/Edit'))", userID)
        LoginAs("clerk", "clerk")
        ' Forms the admin opened are closed first, so visibility reflects only the clerk's clicks.
        Ui.Run(Sub()
                   Forms.ItemEntryEdit.Close()
                   Forms.CompanySetup.Close()
               End Sub)
        Ui.Run(Sub() Mdi.ItemEntryEditToolStripMenuItem.PerformClick())
        Assert.Empty(Ui.Messages)
        Assert.True(Ui.Get(Function() Forms.ItemEntryEdit.Visible))
        Ui.Run(Sub() Mdi.CompanySetupToolStripMenuItem.PerformClick())
        Assert.Contains("You do not have permission", Ui.Messages.Single)
        ' Logging back in as admin leaves the full menu for later tests.
        LoginAs("admin", "admin")
    End Sub

    <Fact>
    Public Sub CompanySetupSavesEveryFieldAndMdiFollows()
        LoginAs("admin", "admin")
        Ui.Run(Sub()
                   Mdi.CompanySetupToolStripMenuItem.PerformClick()
                   Dim f = Forms.CompanySetup
                   Assert.Equal(CStr(Db.Scalar("SELECT Name FROM CompanySetup")), f.txtName.Text)
                   f.txtLabelQty.Text = "25"
                   f.txtSupervisorPassword.Text = "boss"
                   f.chkRequireBadgeScanWI.Checked = True
                   f.txtCity.Text = "Flint"
                   ' The form is saved, then closed, so the next menu click reloads it from the
                   ' database.
                   f.btnSave.PerformClick()
                   f.Close()
               End Sub)
        Try
            Ui.Run(Sub() Mdi.CompanySetupToolStripMenuItem.PerformClick())
            Assert.Equal({"25", "boss", "True", "Flint"}, Ui.Get(Function() {Forms.CompanySetup.txtLabelQty.Text, Forms.CompanySetup.txtSupervisorPassword.Text, CStr(Forms.CompanySetup.chkRequireBadgeScanWI.Checked), Forms.CompanySetup.txtCity.Text}))
            ' Mdi's settings must follow the save without restarting.
            Assert.Equal({"25", "boss", "True"}, Ui.Get(Function() {CStr(Mdi.LABELPRINTQTYTHRESHOLD), Mdi.SUPERVISORPASSWORD, CStr(Mdi.REQUIREOPERATORBADGEWI)}))
        Finally
            ' The label qty, password and badge box are reset and saved so later tests see 10,
            ' super and no badge.
            Ui.Run(Sub()
                       Dim f = Forms.CompanySetup
                       f.txtLabelQty.Text = "10"
                       f.txtSupervisorPassword.Text = "super"
                       f.chkRequireBadgeScanWI.Checked = False
                       f.btnSave.PerformClick()
                       f.Close()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub WorkstationSetupSavesTheMachineSettings()
        ' A new station is inserted so the combo box can select it by name and the saved ID can be
        ' checked.
        Dim stationID = Db.Scalar("INSERT INTO Stations (Name) VALUES ('WS Setup Station');SELECT scope_identity();")
        LoginAs("admin", "admin")
        Dim settings = Global.TelviTix.My.MySettings.Default
        Dim names = {"WorkstationName", "LabelPrinter", "WorkInstructionFolder", "TestInstructionFolder", "WorkStation", "WorkStationID"}
        ' The settings are snapshotted so the Finally block can restore them.
        Dim before = names.Select(Function(n) settings(n)).ToArray
        Try
            Ui.Run(Sub()
                       Mdi.WorkstationSetupToolStripMenuItem.PerformClick()
                       Dim f = Forms.WorkstationSetup
                       f.txtWorkstationName.Text = "PC-7"
                       f.txtLabelPrinter.Text = "/tmp/printer"
                       f.txtWorkInstructionFolder.Text = "/tmp/wi/"
                       f.txtTestInstructionFolder.Text = "/tmp/ti/"
                       f.cmbStation.Text = "WS Setup Station"
                       f.btnSave.PerformClick()
                   End Sub)
            Assert.Equal({"PC-7", "/tmp/printer", "/tmp/wi/", "/tmp/ti/", "WS Setup Station", CStr(stationID)},
                         {settings.WorkstationName, settings.LabelPrinter, settings.WorkInstructionFolder, settings.TestInstructionFolder, settings.WorkStation, settings.WorkStationID})

            ' With no station chosen the rest is saved and the station is left empty.
            Ui.Run(Sub()
                       Dim f = Forms.WorkstationSetup
                       ' SelectedIndex -1 leaves no station chosen.
                       f.cmbStation.SelectedIndex = -1
                       f.txtWorkstationName.Text = "PC-8"
                       f.btnSave.PerformClick()
                   End Sub)
            Assert.Equal({"PC-8", "", ""}, {settings.WorkstationName, settings.WorkStation, settings.WorkStationID})
        Finally
            Ui.Run(Sub()
                       Forms.WorkstationSetup.Dispose()
                       For i = 0 To names.Length - 1
                           ' Each setting is restored by name from the snapshot, then saved.
                           settings(names(i)) = before(i)
                       Next
                       settings.Save()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheAboutBox()
        LoginAs("admin", "admin")
        Ui.Run(Sub() Mdi.AboutToolStripMenuItem.PerformClick())
        Dim info = Global.TelviTix.My.MyProject.Application.Info
        ' The about text must start with the assembly title and version, separated by a CR-LF.
        Assert.StartsWith(info.Title & vbCrLf & "Version " & info.Version.ToString, Ui.Get(Function() Forms.AboutBox.lblInfo.Text))
        Ui.Run(Sub() Forms.AboutBox.btnOK.PerformClick())
        ' OK hides the about box.
        Assert.False(Ui.Get(Function() Forms.AboutBox.Visible))
    End Sub

End Class
