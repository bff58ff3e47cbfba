<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompanySetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Label4 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim NameLabel As System.Windows.Forms.Label
        Dim Address1Label As System.Windows.Forms.Label
        Dim Address2Label As System.Windows.Forms.Label
        Dim CityLabel As System.Windows.Forms.Label
        Dim StateLabel As System.Windows.Forms.Label
        Dim ZipLabel As System.Windows.Forms.Label
        Dim PhoneLabel As System.Windows.Forms.Label
        Dim FaxLabel As System.Windows.Forms.Label
        Dim EmailLabel As System.Windows.Forms.Label
        Dim WebsiteLabel As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label18 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompanySetup))
        Me.txtEmailPassword = New System.Windows.Forms.TextBox()
        Me.txtEmailUser = New System.Windows.Forms.TextBox()
        Me.txtEmailHost = New System.Windows.Forms.TextBox()
        Me.cmbState = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.MaskedTextBox()
        Me.txtFax = New System.Windows.Forms.MaskedTextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtWebsite = New System.Windows.Forms.TextBox()
        Me.chkRequireBadgeScanWI = New System.Windows.Forms.CheckBox()
        Me.txtLabelQty = New System.Windows.Forms.TextBox()
        Me.txtWagoIP = New System.Windows.Forms.TextBox()
        Me.txtWagoPort = New System.Windows.Forms.TextBox()
        Me.txtWagoUnitID = New System.Windows.Forms.TextBox()
        Me.txtWagoScanInterval = New System.Windows.Forms.TextBox()
        Me.txtWagoReadLength = New System.Windows.Forms.TextBox()
        Me.txtServerListeningIP = New System.Windows.Forms.TextBox()
        Me.txtServerListeningPort = New System.Windows.Forms.TextBox()
        Me.txtClientListeningPort = New System.Windows.Forms.TextBox()
        Me.txtSupervisorPassword = New System.Windows.Forms.TextBox()
        Me.txtClientScanInterval = New System.Windows.Forms.TextBox()
        Me.chkWagoLive = New System.Windows.Forms.CheckBox()
        Me.txtFinalStationPassInputAddress = New System.Windows.Forms.TextBox()
        Me.txtFinalStationCartSensorInputAddress = New System.Windows.Forms.TextBox()
        Me.txtFinalStationCartStopOutputAddress = New System.Windows.Forms.TextBox()
        Label4 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        NameLabel = New System.Windows.Forms.Label()
        Address1Label = New System.Windows.Forms.Label()
        Address2Label = New System.Windows.Forms.Label()
        CityLabel = New System.Windows.Forms.Label()
        StateLabel = New System.Windows.Forms.Label()
        ZipLabel = New System.Windows.Forms.Label()
        PhoneLabel = New System.Windows.Forms.Label()
        FaxLabel = New System.Windows.Forms.Label()
        EmailLabel = New System.Windows.Forms.Label()
        WebsiteLabel = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(243, 183)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(84, 13)
        Label4.TabIndex = 300
        Label4.Text = "Email Password:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(267, 157)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(60, 13)
        Label3.TabIndex = 298
        Label3.Text = "Email User:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(267, 131)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(60, 13)
        Label2.TabIndex = 296
        Label2.Text = "Email Host:"
        '
        'NameLabel
        '
        NameLabel.AutoSize = True
        NameLabel.Location = New System.Drawing.Point(11, 15)
        NameLabel.Name = "NameLabel"
        NameLabel.Size = New System.Drawing.Size(38, 13)
        NameLabel.TabIndex = 284
        NameLabel.Text = "Name:"
        '
        'Address1Label
        '
        Address1Label.AutoSize = True
        Address1Label.Location = New System.Drawing.Point(11, 41)
        Address1Label.Name = "Address1Label"
        Address1Label.Size = New System.Drawing.Size(54, 13)
        Address1Label.TabIndex = 285
        Address1Label.Text = "Address1:"
        '
        'Address2Label
        '
        Address2Label.AutoSize = True
        Address2Label.Location = New System.Drawing.Point(11, 67)
        Address2Label.Name = "Address2Label"
        Address2Label.Size = New System.Drawing.Size(54, 13)
        Address2Label.TabIndex = 286
        Address2Label.Text = "Address2:"
        '
        'CityLabel
        '
        CityLabel.AutoSize = True
        CityLabel.Location = New System.Drawing.Point(11, 93)
        CityLabel.Name = "CityLabel"
        CityLabel.Size = New System.Drawing.Size(27, 13)
        CityLabel.TabIndex = 287
        CityLabel.Text = "City:"
        '
        'StateLabel
        '
        StateLabel.AutoSize = True
        StateLabel.Location = New System.Drawing.Point(11, 119)
        StateLabel.Name = "StateLabel"
        StateLabel.Size = New System.Drawing.Size(35, 13)
        StateLabel.TabIndex = 288
        StateLabel.Text = "State:"
        '
        'ZipLabel
        '
        ZipLabel.AutoSize = True
        ZipLabel.Location = New System.Drawing.Point(11, 145)
        ZipLabel.Name = "ZipLabel"
        ZipLabel.Size = New System.Drawing.Size(25, 13)
        ZipLabel.TabIndex = 289
        ZipLabel.Text = "Zip:"
        '
        'PhoneLabel
        '
        PhoneLabel.AutoSize = True
        PhoneLabel.Location = New System.Drawing.Point(283, 15)
        PhoneLabel.Name = "PhoneLabel"
        PhoneLabel.Size = New System.Drawing.Size(41, 13)
        PhoneLabel.TabIndex = 290
        PhoneLabel.Text = "Phone:"
        '
        'FaxLabel
        '
        FaxLabel.AutoSize = True
        FaxLabel.Location = New System.Drawing.Point(283, 41)
        FaxLabel.Name = "FaxLabel"
        FaxLabel.Size = New System.Drawing.Size(27, 13)
        FaxLabel.TabIndex = 291
        FaxLabel.Text = "Fax:"
        '
        'EmailLabel
        '
        EmailLabel.AutoSize = True
        EmailLabel.Location = New System.Drawing.Point(283, 67)
        EmailLabel.Name = "EmailLabel"
        EmailLabel.Size = New System.Drawing.Size(35, 13)
        EmailLabel.TabIndex = 292
        EmailLabel.Text = "Email:"
        '
        'WebsiteLabel
        '
        WebsiteLabel.AutoSize = True
        WebsiteLabel.Location = New System.Drawing.Point(283, 93)
        WebsiteLabel.Name = "WebsiteLabel"
        WebsiteLabel.Size = New System.Drawing.Size(49, 13)
        WebsiteLabel.TabIndex = 293
        WebsiteLabel.Text = "Website:"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(13, 255)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(255, 13)
        Label5.TabIndex = 303
        Label5.Text = "Label Print Quantity Threshold for User Comfirmation:"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(545, 45)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(52, 13)
        Label6.TabIndex = 305
        Label6.Text = "Wago IP:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(545, 71)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(61, 13)
        Label7.TabIndex = 307
        Label7.Text = "Wago Port:"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(545, 97)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(75, 13)
        Label8.TabIndex = 309
        Label8.Text = "Wago Unit ID:"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(545, 123)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(127, 13)
        Label9.TabIndex = 311
        Label9.Text = "Wago Scan Interval (ms):"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(545, 149)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(104, 13)
        Label10.TabIndex = 313
        Label10.Text = "Wago Read Length:"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(545, 186)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(99, 13)
        Label11.TabIndex = 315
        Label11.Text = "Server Listening IP:"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(545, 212)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(108, 13)
        Label12.TabIndex = 317
        Label12.Text = "Server Listening Port:"
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(545, 238)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(103, 13)
        Label13.TabIndex = 319
        Label13.Text = "Client Listening Port:"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(159, 286)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(109, 13)
        Label14.TabIndex = 321
        Label14.Text = "Supervisor Password:"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(545, 264)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(124, 13)
        Label15.TabIndex = 323
        Label15.Text = "Client Scan Interval (ms):"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(482, 300)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(162, 13)
        Label16.TabIndex = 326
        Label16.Text = "Final Station Pass Input Address:"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(482, 326)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(194, 13)
        Label17.TabIndex = 328
        Label17.Text = "Final Station Cart Sensor Input Address:"
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Location = New System.Drawing.Point(482, 352)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(191, 13)
        Label18.TabIndex = 330
        Label18.Text = "Final Station Cart Stop Output Address:"
        '
        'txtEmailPassword
        '
        Me.txtEmailPassword.Location = New System.Drawing.Point(333, 180)
        Me.txtEmailPassword.Name = "txtEmailPassword"
        Me.txtEmailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEmailPassword.Size = New System.Drawing.Size(173, 20)
        Me.txtEmailPassword.TabIndex = 12
        '
        'txtEmailUser
        '
        Me.txtEmailUser.Location = New System.Drawing.Point(333, 154)
        Me.txtEmailUser.Name = "txtEmailUser"
        Me.txtEmailUser.Size = New System.Drawing.Size(173, 20)
        Me.txtEmailUser.TabIndex = 11
        '
        'txtEmailHost
        '
        Me.txtEmailHost.Location = New System.Drawing.Point(333, 128)
        Me.txtEmailHost.Name = "txtEmailHost"
        Me.txtEmailHost.Size = New System.Drawing.Size(173, 20)
        Me.txtEmailHost.TabIndex = 10
        '
        'cmbState
        '
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Location = New System.Drawing.Point(67, 116)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(173, 21)
        Me.cmbState.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 401)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 26)
        Me.Label1.TabIndex = 294
        Me.Label1.Text = "You must exit the software and restart " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before these changes take affect."
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(746, 402)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(105, 25)
        Me.btnExit.TabIndex = 29
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(635, 402)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(105, 25)
        Me.btnSave.TabIndex = 28
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(67, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(173, 20)
        Me.txtName.TabIndex = 0
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(67, 38)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(173, 20)
        Me.txtAddress1.TabIndex = 1
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(67, 64)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(173, 20)
        Me.txtAddress2.TabIndex = 2
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(67, 90)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(173, 20)
        Me.txtCity.TabIndex = 3
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(67, 142)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(93, 20)
        Me.txtZip.TabIndex = 5
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(335, 12)
        Me.txtPhone.Mask = "(999) 000-0000"
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(173, 20)
        Me.txtPhone.TabIndex = 6
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(335, 38)
        Me.txtFax.Mask = "(999) 000-0000"
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(173, 20)
        Me.txtFax.TabIndex = 7
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(335, 64)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(173, 20)
        Me.txtEmail.TabIndex = 8
        '
        'txtWebsite
        '
        Me.txtWebsite.Location = New System.Drawing.Point(335, 90)
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.Size = New System.Drawing.Size(173, 20)
        Me.txtWebsite.TabIndex = 9
        '
        'chkRequireBadgeScanWI
        '
        Me.chkRequireBadgeScanWI.AutoSize = True
        Me.chkRequireBadgeScanWI.Location = New System.Drawing.Point(84, 229)
        Me.chkRequireBadgeScanWI.Name = "chkRequireBadgeScanWI"
        Me.chkRequireBadgeScanWI.Size = New System.Drawing.Size(226, 17)
        Me.chkRequireBadgeScanWI.TabIndex = 13
        Me.chkRequireBadgeScanWI.Text = "Require Badge Scan for Work Instructions"
        Me.chkRequireBadgeScanWI.UseVisualStyleBackColor = True
        '
        'txtLabelQty
        '
        Me.txtLabelQty.Location = New System.Drawing.Point(270, 252)
        Me.txtLabelQty.Name = "txtLabelQty"
        Me.txtLabelQty.Size = New System.Drawing.Size(105, 20)
        Me.txtLabelQty.TabIndex = 14
        '
        'txtWagoIP
        '
        Me.txtWagoIP.Location = New System.Drawing.Point(678, 42)
        Me.txtWagoIP.Name = "txtWagoIP"
        Me.txtWagoIP.Size = New System.Drawing.Size(173, 20)
        Me.txtWagoIP.TabIndex = 16
        '
        'txtWagoPort
        '
        Me.txtWagoPort.Location = New System.Drawing.Point(678, 68)
        Me.txtWagoPort.Name = "txtWagoPort"
        Me.txtWagoPort.Size = New System.Drawing.Size(173, 20)
        Me.txtWagoPort.TabIndex = 17
        '
        'txtWagoUnitID
        '
        Me.txtWagoUnitID.Location = New System.Drawing.Point(678, 94)
        Me.txtWagoUnitID.Name = "txtWagoUnitID"
        Me.txtWagoUnitID.Size = New System.Drawing.Size(173, 20)
        Me.txtWagoUnitID.TabIndex = 18
        '
        'txtWagoScanInterval
        '
        Me.txtWagoScanInterval.Location = New System.Drawing.Point(678, 120)
        Me.txtWagoScanInterval.Name = "txtWagoScanInterval"
        Me.txtWagoScanInterval.Size = New System.Drawing.Size(173, 20)
        Me.txtWagoScanInterval.TabIndex = 19
        '
        'txtWagoReadLength
        '
        Me.txtWagoReadLength.Location = New System.Drawing.Point(678, 146)
        Me.txtWagoReadLength.Name = "txtWagoReadLength"
        Me.txtWagoReadLength.Size = New System.Drawing.Size(173, 20)
        Me.txtWagoReadLength.TabIndex = 20
        '
        'txtServerListeningIP
        '
        Me.txtServerListeningIP.Location = New System.Drawing.Point(678, 183)
        Me.txtServerListeningIP.Name = "txtServerListeningIP"
        Me.txtServerListeningIP.Size = New System.Drawing.Size(173, 20)
        Me.txtServerListeningIP.TabIndex = 21
        '
        'txtServerListeningPort
        '
        Me.txtServerListeningPort.Location = New System.Drawing.Point(678, 209)
        Me.txtServerListeningPort.Name = "txtServerListeningPort"
        Me.txtServerListeningPort.Size = New System.Drawing.Size(173, 20)
        Me.txtServerListeningPort.TabIndex = 22
        '
        'txtClientListeningPort
        '
        Me.txtClientListeningPort.Location = New System.Drawing.Point(678, 235)
        Me.txtClientListeningPort.Name = "txtClientListeningPort"
        Me.txtClientListeningPort.Size = New System.Drawing.Size(173, 20)
        Me.txtClientListeningPort.TabIndex = 23
        '
        'txtSupervisorPassword
        '
        Me.txtSupervisorPassword.Location = New System.Drawing.Point(270, 283)
        Me.txtSupervisorPassword.Name = "txtSupervisorPassword"
        Me.txtSupervisorPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSupervisorPassword.Size = New System.Drawing.Size(105, 20)
        Me.txtSupervisorPassword.TabIndex = 15
        '
        'txtClientScanInterval
        '
        Me.txtClientScanInterval.Location = New System.Drawing.Point(678, 261)
        Me.txtClientScanInterval.Name = "txtClientScanInterval"
        Me.txtClientScanInterval.Size = New System.Drawing.Size(173, 20)
        Me.txtClientScanInterval.TabIndex = 24
        '
        'chkWagoLive
        '
        Me.chkWagoLive.AutoSize = True
        Me.chkWagoLive.Location = New System.Drawing.Point(548, 14)
        Me.chkWagoLive.Name = "chkWagoLive"
        Me.chkWagoLive.Size = New System.Drawing.Size(78, 17)
        Me.chkWagoLive.TabIndex = 324
        Me.chkWagoLive.Text = "Wago Live"
        Me.chkWagoLive.UseVisualStyleBackColor = True
        '
        'txtFinalStationPassInputAddress
        '
        Me.txtFinalStationPassInputAddress.Location = New System.Drawing.Point(678, 300)
        Me.txtFinalStationPassInputAddress.Name = "txtFinalStationPassInputAddress"
        Me.txtFinalStationPassInputAddress.Size = New System.Drawing.Size(173, 20)
        Me.txtFinalStationPassInputAddress.TabIndex = 25
        '
        'txtFinalStationCartSensorInputAddress
        '
        Me.txtFinalStationCartSensorInputAddress.Location = New System.Drawing.Point(678, 326)
        Me.txtFinalStationCartSensorInputAddress.Name = "txtFinalStationCartSensorInputAddress"
        Me.txtFinalStationCartSensorInputAddress.Size = New System.Drawing.Size(173, 20)
        Me.txtFinalStationCartSensorInputAddress.TabIndex = 26
        '
        'txtFinalStationCartStopOutputAddress
        '
        Me.txtFinalStationCartStopOutputAddress.Location = New System.Drawing.Point(678, 352)
        Me.txtFinalStationCartStopOutputAddress.Name = "txtFinalStationCartStopOutputAddress"
        Me.txtFinalStationCartStopOutputAddress.Size = New System.Drawing.Size(173, 20)
        Me.txtFinalStationCartStopOutputAddress.TabIndex = 27
        '
        'CompanySetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 436)
        Me.Controls.Add(Label18)
        Me.Controls.Add(Me.txtFinalStationCartStopOutputAddress)
        Me.Controls.Add(Label17)
        Me.Controls.Add(Me.txtFinalStationCartSensorInputAddress)
        Me.Controls.Add(Label16)
        Me.Controls.Add(Me.txtFinalStationPassInputAddress)
        Me.Controls.Add(Me.chkWagoLive)
        Me.Controls.Add(Label15)
        Me.Controls.Add(Me.txtClientScanInterval)
        Me.Controls.Add(Label14)
        Me.Controls.Add(Me.txtSupervisorPassword)
        Me.Controls.Add(Label13)
        Me.Controls.Add(Me.txtClientListeningPort)
        Me.Controls.Add(Label12)
        Me.Controls.Add(Me.txtServerListeningPort)
        Me.Controls.Add(Label11)
        Me.Controls.Add(Me.txtServerListeningIP)
        Me.Controls.Add(Label10)
        Me.Controls.Add(Me.txtWagoReadLength)
        Me.Controls.Add(Label9)
        Me.Controls.Add(Me.txtWagoScanInterval)
        Me.Controls.Add(Label8)
        Me.Controls.Add(Me.txtWagoUnitID)
        Me.Controls.Add(Label7)
        Me.Controls.Add(Me.txtWagoPort)
        Me.Controls.Add(Label6)
        Me.Controls.Add(Me.txtWagoIP)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Me.txtLabelQty)
        Me.Controls.Add(Me.chkRequireBadgeScanWI)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Me.txtEmailPassword)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Me.txtEmailUser)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.txtEmailHost)
        Me.Controls.Add(Me.cmbState)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(NameLabel)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Address1Label)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Address2Label)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(CityLabel)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(StateLabel)
        Me.Controls.Add(ZipLabel)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(PhoneLabel)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(FaxLabel)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(EmailLabel)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(WebsiteLabel)
        Me.Controls.Add(Me.txtWebsite)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CompanySetup"
        Me.Text = "Company Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtEmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailUser As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailHost As System.Windows.Forms.TextBox
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtFax As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtWebsite As System.Windows.Forms.TextBox
    Friend WithEvents chkRequireBadgeScanWI As System.Windows.Forms.CheckBox
    Friend WithEvents txtLabelQty As System.Windows.Forms.TextBox
    Friend WithEvents txtWagoIP As System.Windows.Forms.TextBox
    Friend WithEvents txtWagoPort As System.Windows.Forms.TextBox
    Friend WithEvents txtWagoUnitID As System.Windows.Forms.TextBox
    Friend WithEvents txtWagoScanInterval As System.Windows.Forms.TextBox
    Friend WithEvents txtWagoReadLength As System.Windows.Forms.TextBox
    Friend WithEvents txtServerListeningIP As System.Windows.Forms.TextBox
    Friend WithEvents txtServerListeningPort As System.Windows.Forms.TextBox
    Friend WithEvents txtClientListeningPort As System.Windows.Forms.TextBox
    Friend WithEvents txtSupervisorPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtClientScanInterval As System.Windows.Forms.TextBox
    Friend WithEvents chkWagoLive As System.Windows.Forms.CheckBox
    Friend WithEvents txtFinalStationPassInputAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtFinalStationCartSensorInputAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtFinalStationCartStopOutputAddress As System.Windows.Forms.TextBox

End Class
