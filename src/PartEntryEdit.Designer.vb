<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartEntryEdit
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
        Dim Label41 As System.Windows.Forms.Label
        Dim NameLabel As System.Windows.Forms.Label
        Dim Label27 As System.Windows.Forms.Label
        Dim Label28 As System.Windows.Forms.Label
        Dim Label57 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label46 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label18 As System.Windows.Forms.Label
        Dim Label19 As System.Windows.Forms.Label
        Dim Label21 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PartEntryEdit))
        Me.cmbPart = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbItemLink = New System.Windows.Forms.ComboBox()
        Me.chkIsRightSideTrimPlate = New System.Windows.Forms.CheckBox()
        Me.chkIsRearEndCover = New System.Windows.Forms.CheckBox()
        Me.txtColor = New System.Windows.Forms.TextBox()
        Me.txtColorCode = New System.Windows.Forms.TextBox()
        Me.txtFinishPartNumber = New System.Windows.Forms.TextBox()
        Me.txtEditedBy = New System.Windows.Forms.TextBox()
        Me.txtEnteredBy = New System.Windows.Forms.TextBox()
        Me.txtLessFinishPartNumber = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSAPNumber = New System.Windows.Forms.TextBox()
        Me.txtPartItemID = New System.Windows.Forms.TextBox()
        Me.cmbStation = New System.Windows.Forms.ComboBox()
        Me.btnDeletePartItem = New System.Windows.Forms.Button()
        Me.btnNewPartItem = New System.Windows.Forms.Button()
        Me.btnSavePartItem = New System.Windows.Forms.Button()
        Me.txtPartItemEditedBy = New System.Windows.Forms.TextBox()
        Me.txtPartItemEnteredBy = New System.Windows.Forms.TextBox()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.txtPTLInputAddress = New System.Windows.Forms.TextBox()
        Me.dgPartItem = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtTorqueJobOutput3 = New System.Windows.Forms.TextBox()
        Me.txtTorqueJobOutput2 = New System.Windows.Forms.TextBox()
        Me.txtPartStationLinkID = New System.Windows.Forms.TextBox()
        Me.btnSaveStationTorque = New System.Windows.Forms.Button()
        Me.txtTorqueJobOutput1 = New System.Windows.Forms.TextBox()
        Me.chkRequiresTorque = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPTLOutputAddress = New System.Windows.Forms.TextBox()
        Me.chkTest = New System.Windows.Forms.CheckBox()
        Me.chkScan = New System.Windows.Forms.CheckBox()
        Me.chkPTL = New System.Windows.Forms.CheckBox()
        Me.cmbItem = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dtAlertExpire = New System.Windows.Forms.DateTimePicker()
        Me.txtAlertID = New System.Windows.Forms.TextBox()
        Me.btnDeleteAlert = New System.Windows.Forms.Button()
        Me.btnNewAlert = New System.Windows.Forms.Button()
        Me.btnSaveAlert = New System.Windows.Forms.Button()
        Me.txtEditedByAlert = New System.Windows.Forms.TextBox()
        Me.txtEnteredByAlert = New System.Windows.Forms.TextBox()
        Me.txtAlert = New System.Windows.Forms.TextBox()
        Me.dgAlert = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmbTestInstructionStation = New System.Windows.Forms.ComboBox()
        Me.txtTestInstructionID = New System.Windows.Forms.TextBox()
        Me.cmbTestInstructions = New System.Windows.Forms.ComboBox()
        Me.btnDeleteTestInstruction = New System.Windows.Forms.Button()
        Me.btnNewTestInstruction = New System.Windows.Forms.Button()
        Me.btnSaveTestInstruction = New System.Windows.Forms.Button()
        Me.txtEditedByTestInstruction = New System.Windows.Forms.TextBox()
        Me.txtEnteredByTestInstruction = New System.Windows.Forms.TextBox()
        Me.txtTestInstructionOrder = New System.Windows.Forms.TextBox()
        Me.dgTestInstruction = New System.Windows.Forms.DataGridView()
        Label41 = New System.Windows.Forms.Label()
        NameLabel = New System.Windows.Forms.Label()
        Label27 = New System.Windows.Forms.Label()
        Label28 = New System.Windows.Forms.Label()
        Label57 = New System.Windows.Forms.Label()
        Label20 = New System.Windows.Forms.Label()
        Label46 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        Label19 = New System.Windows.Forms.Label()
        Label21 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgPartItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgTestInstruction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(11, 74)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(94, 13)
        Label41.TabIndex = 535
        Label41.Text = "Less Finish Part #:"
        '
        'NameLabel
        '
        NameLabel.AutoSize = True
        NameLabel.Location = New System.Drawing.Point(11, 48)
        NameLabel.Name = "NameLabel"
        NameLabel.Size = New System.Drawing.Size(71, 13)
        NameLabel.TabIndex = 533
        NameLabel.Text = "SAP Number:"
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Location = New System.Drawing.Point(323, 74)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(62, 13)
        Label27.TabIndex = 538
        Label27.Text = "Entered By:"
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Location = New System.Drawing.Point(323, 100)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(78, 13)
        Label28.TabIndex = 539
        Label28.Text = "Last Edited By:"
        '
        'Label57
        '
        Label57.AutoSize = True
        Label57.Location = New System.Drawing.Point(323, 22)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(62, 13)
        Label57.TabIndex = 544
        Label57.Text = "Color Code:"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(11, 100)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(69, 13)
        Label20.TabIndex = 543
        Label20.Text = "Finish Part #:"
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Location = New System.Drawing.Point(500, 22)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(21, 13)
        Label46.TabIndex = 418
        Label46.Text = "ID:"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(134, 57)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(98, 13)
        Label5.TabIndex = 416
        Label5.Text = "PTL Input Address:"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(6, 90)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(62, 13)
        Label6.TabIndex = 413
        Label6.Text = "Entered By:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(263, 90)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(78, 13)
        Label7.TabIndex = 414
        Label7.Text = "Last Edited By:"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(7, 17)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(43, 13)
        Label8.TabIndex = 412
        Label8.Text = "Station:"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(357, 22)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(26, 13)
        Label9.TabIndex = 411
        Label9.Text = "Qty:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(224, 16)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(31, 13)
        Label3.TabIndex = 430
        Label3.Text = "Alert:"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(11, 45)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(62, 13)
        Label4.TabIndex = 428
        Label4.Text = "Entered By:"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(268, 45)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(78, 13)
        Label10.TabIndex = 429
        Label10.Text = "Last Edited By:"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(11, 16)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(82, 13)
        Label11.TabIndex = 427
        Label11.Text = "Expiration Date:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(652, 13)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(21, 13)
        Label1.TabIndex = 432
        Label1.Text = "ID:"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(11, 72)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(62, 13)
        Label12.TabIndex = 428
        Label12.Text = "Entered By:"
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(268, 72)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(78, 13)
        Label13.TabIndex = 429
        Label13.Text = "Last Edited By:"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(7, 40)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(88, 13)
        Label14.TabIndex = 427
        Label14.Text = "Test Instructions:"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(516, 13)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(36, 13)
        Label15.TabIndex = 426
        Label15.Text = "Order:"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(7, 13)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(43, 13)
        Label16.TabIndex = 433
        Label16.Text = "Station:"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(323, 48)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(34, 13)
        Label17.TabIndex = 546
        Label17.Text = "Color:"
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Location = New System.Drawing.Point(10, 22)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(30, 13)
        Label18.TabIndex = 416
        Label18.Text = "Item:"
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Location = New System.Drawing.Point(334, 56)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(106, 13)
        Label19.TabIndex = 424
        Label19.Text = "PTL Output Address:"
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Location = New System.Drawing.Point(393, 17)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(108, 13)
        Label21.TabIndex = 425
        Label21.Text = "Output 1/2/3 Values:"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Location = New System.Drawing.Point(630, 74)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(30, 13)
        Label22.TabIndex = 549
        Label22.Text = "Link:"
        '
        'cmbPart
        '
        Me.cmbPart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbPart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPart.FormattingEnabled = True
        Me.cmbPart.Location = New System.Drawing.Point(86, 17)
        Me.cmbPart.Name = "cmbPart"
        Me.cmbPart.Size = New System.Drawing.Size(282, 21)
        Me.cmbPart.TabIndex = 0
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(17, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(62, 13)
        Me.Label60.TabIndex = 516
        Me.Label60.Text = "Select Part:"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(727, 12)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(103, 29)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(509, 12)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(103, 29)
        Me.btnNew.TabIndex = 1
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(618, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(103, 29)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbItemLink)
        Me.GroupBox1.Controls.Add(Label22)
        Me.GroupBox1.Controls.Add(Me.chkIsRightSideTrimPlate)
        Me.GroupBox1.Controls.Add(Me.chkIsRearEndCover)
        Me.GroupBox1.Controls.Add(Me.txtColor)
        Me.GroupBox1.Controls.Add(Label17)
        Me.GroupBox1.Controls.Add(Me.txtColorCode)
        Me.GroupBox1.Controls.Add(Label57)
        Me.GroupBox1.Controls.Add(Me.txtFinishPartNumber)
        Me.GroupBox1.Controls.Add(Label20)
        Me.GroupBox1.Controls.Add(Me.txtEditedBy)
        Me.GroupBox1.Controls.Add(Me.txtEnteredBy)
        Me.GroupBox1.Controls.Add(Label27)
        Me.GroupBox1.Controls.Add(Label28)
        Me.GroupBox1.Controls.Add(Me.txtLessFinishPartNumber)
        Me.GroupBox1.Controls.Add(Label41)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtSAPNumber)
        Me.GroupBox1.Controls.Add(NameLabel)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(861, 128)
        Me.GroupBox1.TabIndex = 532
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Part Info"
        '
        'cmbItemLink
        '
        Me.cmbItemLink.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemLink.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItemLink.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemLink.FormattingEnabled = True
        Me.cmbItemLink.Location = New System.Drawing.Point(668, 71)
        Me.cmbItemLink.Name = "cmbItemLink"
        Me.cmbItemLink.Size = New System.Drawing.Size(187, 21)
        Me.cmbItemLink.TabIndex = 10
        '
        'chkIsRightSideTrimPlate
        '
        Me.chkIsRightSideTrimPlate.AutoSize = True
        Me.chkIsRightSideTrimPlate.Location = New System.Drawing.Point(668, 51)
        Me.chkIsRightSideTrimPlate.Name = "chkIsRightSideTrimPlate"
        Me.chkIsRightSideTrimPlate.Size = New System.Drawing.Size(136, 17)
        Me.chkIsRightSideTrimPlate.TabIndex = 9
        Me.chkIsRightSideTrimPlate.Text = "Is Right Side Trim Plate"
        Me.chkIsRightSideTrimPlate.UseVisualStyleBackColor = True
        '
        'chkIsRearEndCover
        '
        Me.chkIsRearEndCover.AutoSize = True
        Me.chkIsRearEndCover.Location = New System.Drawing.Point(668, 28)
        Me.chkIsRearEndCover.Name = "chkIsRearEndCover"
        Me.chkIsRearEndCover.Size = New System.Drawing.Size(113, 17)
        Me.chkIsRearEndCover.TabIndex = 8
        Me.chkIsRearEndCover.Text = "Is Rear End Cover"
        Me.chkIsRearEndCover.UseVisualStyleBackColor = True
        '
        'txtColor
        '
        Me.txtColor.Location = New System.Drawing.Point(422, 45)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.Size = New System.Drawing.Size(195, 20)
        Me.txtColor.TabIndex = 5
        '
        'txtColorCode
        '
        Me.txtColorCode.Location = New System.Drawing.Point(422, 19)
        Me.txtColorCode.Name = "txtColorCode"
        Me.txtColorCode.Size = New System.Drawing.Size(195, 20)
        Me.txtColorCode.TabIndex = 4
        '
        'txtFinishPartNumber
        '
        Me.txtFinishPartNumber.Location = New System.Drawing.Point(110, 97)
        Me.txtFinishPartNumber.Name = "txtFinishPartNumber"
        Me.txtFinishPartNumber.Size = New System.Drawing.Size(199, 20)
        Me.txtFinishPartNumber.TabIndex = 3
        '
        'txtEditedBy
        '
        Me.txtEditedBy.Enabled = False
        Me.txtEditedBy.Location = New System.Drawing.Point(422, 97)
        Me.txtEditedBy.Name = "txtEditedBy"
        Me.txtEditedBy.Size = New System.Drawing.Size(194, 20)
        Me.txtEditedBy.TabIndex = 7
        '
        'txtEnteredBy
        '
        Me.txtEnteredBy.Enabled = False
        Me.txtEnteredBy.Location = New System.Drawing.Point(422, 71)
        Me.txtEnteredBy.Name = "txtEnteredBy"
        Me.txtEnteredBy.Size = New System.Drawing.Size(194, 20)
        Me.txtEnteredBy.TabIndex = 6
        '
        'txtLessFinishPartNumber
        '
        Me.txtLessFinishPartNumber.Location = New System.Drawing.Point(110, 71)
        Me.txtLessFinishPartNumber.Name = "txtLessFinishPartNumber"
        Me.txtLessFinishPartNumber.Size = New System.Drawing.Size(199, 20)
        Me.txtLessFinishPartNumber.TabIndex = 2
        '
        'txtID
        '
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(110, 19)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(106, 20)
        Me.txtID.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 534
        Me.Label2.Text = "ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSAPNumber
        '
        Me.txtSAPNumber.Location = New System.Drawing.Point(110, 45)
        Me.txtSAPNumber.Name = "txtSAPNumber"
        Me.txtSAPNumber.Size = New System.Drawing.Size(199, 20)
        Me.txtSAPNumber.TabIndex = 1
        '
        'txtPartItemID
        '
        Me.txtPartItemID.Enabled = False
        Me.txtPartItemID.Location = New System.Drawing.Point(527, 19)
        Me.txtPartItemID.Name = "txtPartItemID"
        Me.txtPartItemID.Size = New System.Drawing.Size(81, 20)
        Me.txtPartItemID.TabIndex = 417
        '
        'cmbStation
        '
        Me.cmbStation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbStation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation.FormattingEnabled = True
        Me.cmbStation.Location = New System.Drawing.Point(56, 14)
        Me.cmbStation.Name = "cmbStation"
        Me.cmbStation.Size = New System.Drawing.Size(186, 21)
        Me.cmbStation.TabIndex = 0
        '
        'btnDeletePartItem
        '
        Me.btnDeletePartItem.Location = New System.Drawing.Point(528, 82)
        Me.btnDeletePartItem.Name = "btnDeletePartItem"
        Me.btnDeletePartItem.Size = New System.Drawing.Size(75, 29)
        Me.btnDeletePartItem.TabIndex = 7
        Me.btnDeletePartItem.Text = "Delete"
        Me.btnDeletePartItem.UseVisualStyleBackColor = True
        '
        'btnNewPartItem
        '
        Me.btnNewPartItem.Location = New System.Drawing.Point(609, 82)
        Me.btnNewPartItem.Name = "btnNewPartItem"
        Me.btnNewPartItem.Size = New System.Drawing.Size(85, 29)
        Me.btnNewPartItem.TabIndex = 8
        Me.btnNewPartItem.Text = "New"
        Me.btnNewPartItem.UseVisualStyleBackColor = True
        '
        'btnSavePartItem
        '
        Me.btnSavePartItem.Location = New System.Drawing.Point(700, 82)
        Me.btnSavePartItem.Name = "btnSavePartItem"
        Me.btnSavePartItem.Size = New System.Drawing.Size(87, 29)
        Me.btnSavePartItem.TabIndex = 9
        Me.btnSavePartItem.Text = "Save"
        Me.btnSavePartItem.UseVisualStyleBackColor = True
        '
        'txtPartItemEditedBy
        '
        Me.txtPartItemEditedBy.Enabled = False
        Me.txtPartItemEditedBy.Location = New System.Drawing.Point(347, 87)
        Me.txtPartItemEditedBy.Name = "txtPartItemEditedBy"
        Me.txtPartItemEditedBy.Size = New System.Drawing.Size(175, 20)
        Me.txtPartItemEditedBy.TabIndex = 6
        '
        'txtPartItemEnteredBy
        '
        Me.txtPartItemEnteredBy.Enabled = False
        Me.txtPartItemEnteredBy.Location = New System.Drawing.Point(74, 87)
        Me.txtPartItemEnteredBy.Name = "txtPartItemEnteredBy"
        Me.txtPartItemEnteredBy.Size = New System.Drawing.Size(183, 20)
        Me.txtPartItemEnteredBy.TabIndex = 5
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(389, 19)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(89, 20)
        Me.txtQty.TabIndex = 1
        '
        'txtPTLInputAddress
        '
        Me.txtPTLInputAddress.Location = New System.Drawing.Point(238, 53)
        Me.txtPTLInputAddress.Name = "txtPTLInputAddress"
        Me.txtPTLInputAddress.Size = New System.Drawing.Size(78, 20)
        Me.txtPTLInputAddress.TabIndex = 3
        '
        'dgPartItem
        '
        Me.dgPartItem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPartItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPartItem.Location = New System.Drawing.Point(6, 117)
        Me.dgPartItem.Name = "dgPartItem"
        Me.dgPartItem.Size = New System.Drawing.Size(841, 271)
        Me.dgPartItem.TabIndex = 410
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(13, 181)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(877, 467)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtTorqueJobOutput3)
        Me.TabPage1.Controls.Add(Me.txtTorqueJobOutput2)
        Me.TabPage1.Controls.Add(Me.txtPartStationLinkID)
        Me.TabPage1.Controls.Add(Me.btnSaveStationTorque)
        Me.TabPage1.Controls.Add(Label21)
        Me.TabPage1.Controls.Add(Me.txtTorqueJobOutput1)
        Me.TabPage1.Controls.Add(Me.chkRequiresTorque)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.cmbStation)
        Me.TabPage1.Controls.Add(Label8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(869, 441)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Items/Station Setup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtTorqueJobOutput3
        '
        Me.txtTorqueJobOutput3.Location = New System.Drawing.Point(635, 14)
        Me.txtTorqueJobOutput3.Name = "txtTorqueJobOutput3"
        Me.txtTorqueJobOutput3.Size = New System.Drawing.Size(58, 20)
        Me.txtTorqueJobOutput3.TabIndex = 4
        '
        'txtTorqueJobOutput2
        '
        Me.txtTorqueJobOutput2.Location = New System.Drawing.Point(571, 14)
        Me.txtTorqueJobOutput2.Name = "txtTorqueJobOutput2"
        Me.txtTorqueJobOutput2.Size = New System.Drawing.Size(58, 20)
        Me.txtTorqueJobOutput2.TabIndex = 3
        '
        'txtPartStationLinkID
        '
        Me.txtPartStationLinkID.Enabled = False
        Me.txtPartStationLinkID.Location = New System.Drawing.Point(732, 3)
        Me.txtPartStationLinkID.Name = "txtPartStationLinkID"
        Me.txtPartStationLinkID.Size = New System.Drawing.Size(81, 20)
        Me.txtPartStationLinkID.TabIndex = 427
        Me.txtPartStationLinkID.Visible = False
        '
        'btnSaveStationTorque
        '
        Me.btnSaveStationTorque.Location = New System.Drawing.Point(776, 9)
        Me.btnSaveStationTorque.Name = "btnSaveStationTorque"
        Me.btnSaveStationTorque.Size = New System.Drawing.Size(87, 29)
        Me.btnSaveStationTorque.TabIndex = 5
        Me.btnSaveStationTorque.Text = "Save"
        Me.btnSaveStationTorque.UseVisualStyleBackColor = True
        '
        'txtTorqueJobOutput1
        '
        Me.txtTorqueJobOutput1.Location = New System.Drawing.Point(507, 14)
        Me.txtTorqueJobOutput1.Name = "txtTorqueJobOutput1"
        Me.txtTorqueJobOutput1.Size = New System.Drawing.Size(58, 20)
        Me.txtTorqueJobOutput1.TabIndex = 2
        '
        'chkRequiresTorque
        '
        Me.chkRequiresTorque.AutoSize = True
        Me.chkRequiresTorque.Location = New System.Drawing.Point(276, 16)
        Me.chkRequiresTorque.Name = "chkRequiresTorque"
        Me.chkRequiresTorque.Size = New System.Drawing.Size(105, 17)
        Me.chkRequiresTorque.TabIndex = 1
        Me.chkRequiresTorque.Text = "Requires Torque"
        Me.chkRequiresTorque.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Label19)
        Me.GroupBox2.Controls.Add(Me.txtPTLOutputAddress)
        Me.GroupBox2.Controls.Add(Me.chkTest)
        Me.GroupBox2.Controls.Add(Label5)
        Me.GroupBox2.Controls.Add(Me.btnDeletePartItem)
        Me.GroupBox2.Controls.Add(Me.chkScan)
        Me.GroupBox2.Controls.Add(Me.txtPTLInputAddress)
        Me.GroupBox2.Controls.Add(Me.dgPartItem)
        Me.GroupBox2.Controls.Add(Me.btnNewPartItem)
        Me.GroupBox2.Controls.Add(Me.chkPTL)
        Me.GroupBox2.Controls.Add(Me.btnSavePartItem)
        Me.GroupBox2.Controls.Add(Me.cmbItem)
        Me.GroupBox2.Controls.Add(Label18)
        Me.GroupBox2.Controls.Add(Label6)
        Me.GroupBox2.Controls.Add(Label46)
        Me.GroupBox2.Controls.Add(Me.txtQty)
        Me.GroupBox2.Controls.Add(Label7)
        Me.GroupBox2.Controls.Add(Label9)
        Me.GroupBox2.Controls.Add(Me.txtPartItemEditedBy)
        Me.GroupBox2.Controls.Add(Me.txtPartItemEnteredBy)
        Me.GroupBox2.Controls.Add(Me.txtPartItemID)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 41)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(853, 394)
        Me.GroupBox2.TabIndex = 419
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Items"
        '
        'txtPTLOutputAddress
        '
        Me.txtPTLOutputAddress.Location = New System.Drawing.Point(446, 53)
        Me.txtPTLOutputAddress.Name = "txtPTLOutputAddress"
        Me.txtPTLOutputAddress.Size = New System.Drawing.Size(91, 20)
        Me.txtPTLOutputAddress.TabIndex = 4
        '
        'chkTest
        '
        Me.chkTest.AutoSize = True
        Me.chkTest.Location = New System.Drawing.Point(740, 23)
        Me.chkTest.Name = "chkTest"
        Me.chkTest.Size = New System.Drawing.Size(47, 17)
        Me.chkTest.TabIndex = 422
        Me.chkTest.Text = "Test"
        Me.chkTest.UseVisualStyleBackColor = True
        Me.chkTest.Visible = False
        '
        'chkScan
        '
        Me.chkScan.AutoSize = True
        Me.chkScan.Location = New System.Drawing.Point(65, 56)
        Me.chkScan.Name = "chkScan"
        Me.chkScan.Size = New System.Drawing.Size(51, 17)
        Me.chkScan.TabIndex = 2
        Me.chkScan.Text = "Scan"
        Me.chkScan.UseVisualStyleBackColor = True
        '
        'chkPTL
        '
        Me.chkPTL.AutoSize = True
        Me.chkPTL.Location = New System.Drawing.Point(13, 55)
        Me.chkPTL.Name = "chkPTL"
        Me.chkPTL.Size = New System.Drawing.Size(46, 17)
        Me.chkPTL.TabIndex = 419
        Me.chkPTL.Text = "PTL"
        Me.chkPTL.UseVisualStyleBackColor = True
        '
        'cmbItem
        '
        Me.cmbItem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItem.FormattingEnabled = True
        Me.cmbItem.Location = New System.Drawing.Point(48, 19)
        Me.cmbItem.Name = "cmbItem"
        Me.cmbItem.Size = New System.Drawing.Size(299, 21)
        Me.cmbItem.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dtAlertExpire)
        Me.TabPage2.Controls.Add(Me.txtAlertID)
        Me.TabPage2.Controls.Add(Label3)
        Me.TabPage2.Controls.Add(Me.btnDeleteAlert)
        Me.TabPage2.Controls.Add(Me.btnNewAlert)
        Me.TabPage2.Controls.Add(Me.btnSaveAlert)
        Me.TabPage2.Controls.Add(Label4)
        Me.TabPage2.Controls.Add(Label10)
        Me.TabPage2.Controls.Add(Me.txtEditedByAlert)
        Me.TabPage2.Controls.Add(Me.txtEnteredByAlert)
        Me.TabPage2.Controls.Add(Label11)
        Me.TabPage2.Controls.Add(Me.txtAlert)
        Me.TabPage2.Controls.Add(Me.dgAlert)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(869, 441)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Quality Alerts"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dtAlertExpire
        '
        Me.dtAlertExpire.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtAlertExpire.Location = New System.Drawing.Point(99, 13)
        Me.dtAlertExpire.Name = "dtAlertExpire"
        Me.dtAlertExpire.Size = New System.Drawing.Size(117, 20)
        Me.dtAlertExpire.TabIndex = 433
        '
        'txtAlertID
        '
        Me.txtAlertID.Enabled = False
        Me.txtAlertID.Location = New System.Drawing.Point(470, 51)
        Me.txtAlertID.Name = "txtAlertID"
        Me.txtAlertID.Size = New System.Drawing.Size(81, 20)
        Me.txtAlertID.TabIndex = 431
        Me.txtAlertID.Visible = False
        '
        'btnDeleteAlert
        '
        Me.btnDeleteAlert.Location = New System.Drawing.Point(544, 42)
        Me.btnDeleteAlert.Name = "btnDeleteAlert"
        Me.btnDeleteAlert.Size = New System.Drawing.Size(75, 29)
        Me.btnDeleteAlert.TabIndex = 423
        Me.btnDeleteAlert.Text = "Delete"
        Me.btnDeleteAlert.UseVisualStyleBackColor = True
        '
        'btnNewAlert
        '
        Me.btnNewAlert.Location = New System.Drawing.Point(625, 42)
        Me.btnNewAlert.Name = "btnNewAlert"
        Me.btnNewAlert.Size = New System.Drawing.Size(85, 29)
        Me.btnNewAlert.TabIndex = 424
        Me.btnNewAlert.Text = "New"
        Me.btnNewAlert.UseVisualStyleBackColor = True
        '
        'btnSaveAlert
        '
        Me.btnSaveAlert.Location = New System.Drawing.Point(716, 42)
        Me.btnSaveAlert.Name = "btnSaveAlert"
        Me.btnSaveAlert.Size = New System.Drawing.Size(87, 29)
        Me.btnSaveAlert.TabIndex = 425
        Me.btnSaveAlert.Text = "Save"
        Me.btnSaveAlert.UseVisualStyleBackColor = True
        '
        'txtEditedByAlert
        '
        Me.txtEditedByAlert.Enabled = False
        Me.txtEditedByAlert.Location = New System.Drawing.Point(352, 42)
        Me.txtEditedByAlert.Name = "txtEditedByAlert"
        Me.txtEditedByAlert.Size = New System.Drawing.Size(175, 20)
        Me.txtEditedByAlert.TabIndex = 422
        '
        'txtEnteredByAlert
        '
        Me.txtEnteredByAlert.Enabled = False
        Me.txtEnteredByAlert.Location = New System.Drawing.Point(79, 42)
        Me.txtEnteredByAlert.Name = "txtEnteredByAlert"
        Me.txtEnteredByAlert.Size = New System.Drawing.Size(183, 20)
        Me.txtEnteredByAlert.TabIndex = 421
        '
        'txtAlert
        '
        Me.txtAlert.Location = New System.Drawing.Point(261, 13)
        Me.txtAlert.Name = "txtAlert"
        Me.txtAlert.Size = New System.Drawing.Size(542, 20)
        Me.txtAlert.TabIndex = 420
        '
        'dgAlert
        '
        Me.dgAlert.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgAlert.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAlert.Location = New System.Drawing.Point(6, 77)
        Me.dgAlert.Name = "dgAlert"
        Me.dgAlert.Size = New System.Drawing.Size(797, 358)
        Me.dgAlert.TabIndex = 426
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cmbTestInstructionStation)
        Me.TabPage3.Controls.Add(Label16)
        Me.TabPage3.Controls.Add(Label1)
        Me.TabPage3.Controls.Add(Me.txtTestInstructionID)
        Me.TabPage3.Controls.Add(Me.cmbTestInstructions)
        Me.TabPage3.Controls.Add(Me.btnDeleteTestInstruction)
        Me.TabPage3.Controls.Add(Me.btnNewTestInstruction)
        Me.TabPage3.Controls.Add(Me.btnSaveTestInstruction)
        Me.TabPage3.Controls.Add(Label12)
        Me.TabPage3.Controls.Add(Label13)
        Me.TabPage3.Controls.Add(Me.txtEditedByTestInstruction)
        Me.TabPage3.Controls.Add(Me.txtEnteredByTestInstruction)
        Me.TabPage3.Controls.Add(Label14)
        Me.TabPage3.Controls.Add(Label15)
        Me.TabPage3.Controls.Add(Me.txtTestInstructionOrder)
        Me.TabPage3.Controls.Add(Me.dgTestInstruction)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(869, 441)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Test Instructions"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cmbTestInstructionStation
        '
        Me.cmbTestInstructionStation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbTestInstructionStation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTestInstructionStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestInstructionStation.FormattingEnabled = True
        Me.cmbTestInstructionStation.Location = New System.Drawing.Point(101, 10)
        Me.cmbTestInstructionStation.Name = "cmbTestInstructionStation"
        Me.cmbTestInstructionStation.Size = New System.Drawing.Size(393, 21)
        Me.cmbTestInstructionStation.TabIndex = 0
        '
        'txtTestInstructionID
        '
        Me.txtTestInstructionID.Enabled = False
        Me.txtTestInstructionID.Location = New System.Drawing.Point(679, 10)
        Me.txtTestInstructionID.Name = "txtTestInstructionID"
        Me.txtTestInstructionID.Size = New System.Drawing.Size(81, 20)
        Me.txtTestInstructionID.TabIndex = 431
        '
        'cmbTestInstructions
        '
        Me.cmbTestInstructions.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbTestInstructions.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTestInstructions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestInstructions.FormattingEnabled = True
        Me.cmbTestInstructions.Location = New System.Drawing.Point(101, 37)
        Me.cmbTestInstructions.Name = "cmbTestInstructions"
        Me.cmbTestInstructions.Size = New System.Drawing.Size(393, 21)
        Me.cmbTestInstructions.TabIndex = 1
        '
        'btnDeleteTestInstruction
        '
        Me.btnDeleteTestInstruction.Location = New System.Drawing.Point(533, 68)
        Me.btnDeleteTestInstruction.Name = "btnDeleteTestInstruction"
        Me.btnDeleteTestInstruction.Size = New System.Drawing.Size(75, 29)
        Me.btnDeleteTestInstruction.TabIndex = 3
        Me.btnDeleteTestInstruction.Text = "Delete"
        Me.btnDeleteTestInstruction.UseVisualStyleBackColor = True
        '
        'btnNewTestInstruction
        '
        Me.btnNewTestInstruction.Location = New System.Drawing.Point(614, 68)
        Me.btnNewTestInstruction.Name = "btnNewTestInstruction"
        Me.btnNewTestInstruction.Size = New System.Drawing.Size(85, 29)
        Me.btnNewTestInstruction.TabIndex = 4
        Me.btnNewTestInstruction.Text = "New"
        Me.btnNewTestInstruction.UseVisualStyleBackColor = True
        '
        'btnSaveTestInstruction
        '
        Me.btnSaveTestInstruction.Location = New System.Drawing.Point(705, 68)
        Me.btnSaveTestInstruction.Name = "btnSaveTestInstruction"
        Me.btnSaveTestInstruction.Size = New System.Drawing.Size(87, 29)
        Me.btnSaveTestInstruction.TabIndex = 5
        Me.btnSaveTestInstruction.Text = "Save"
        Me.btnSaveTestInstruction.UseVisualStyleBackColor = True
        '
        'txtEditedByTestInstruction
        '
        Me.txtEditedByTestInstruction.Enabled = False
        Me.txtEditedByTestInstruction.Location = New System.Drawing.Point(352, 69)
        Me.txtEditedByTestInstruction.Name = "txtEditedByTestInstruction"
        Me.txtEditedByTestInstruction.Size = New System.Drawing.Size(175, 20)
        Me.txtEditedByTestInstruction.TabIndex = 421
        '
        'txtEnteredByTestInstruction
        '
        Me.txtEnteredByTestInstruction.Enabled = False
        Me.txtEnteredByTestInstruction.Location = New System.Drawing.Point(79, 69)
        Me.txtEnteredByTestInstruction.Name = "txtEnteredByTestInstruction"
        Me.txtEnteredByTestInstruction.Size = New System.Drawing.Size(183, 20)
        Me.txtEnteredByTestInstruction.TabIndex = 420
        '
        'txtTestInstructionOrder
        '
        Me.txtTestInstructionOrder.Location = New System.Drawing.Point(558, 10)
        Me.txtTestInstructionOrder.Name = "txtTestInstructionOrder"
        Me.txtTestInstructionOrder.Size = New System.Drawing.Size(79, 20)
        Me.txtTestInstructionOrder.TabIndex = 2
        '
        'dgTestInstruction
        '
        Me.dgTestInstruction.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTestInstruction.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTestInstruction.Location = New System.Drawing.Point(5, 103)
        Me.dgTestInstruction.Name = "dgTestInstruction"
        Me.dgTestInstruction.Size = New System.Drawing.Size(801, 335)
        Me.dgTestInstruction.TabIndex = 6
        '
        'PartEntryEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 660)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbPart)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PartEntryEdit"
        Me.Text = "Part Entry/Edit"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgPartItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.dgTestInstruction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbPart As System.Windows.Forms.ComboBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtColorCode As System.Windows.Forms.TextBox
    Friend WithEvents txtFinishPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtEditedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtEnteredBy As System.Windows.Forms.TextBox
    Friend WithEvents txtLessFinishPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSAPNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtPartItemID As System.Windows.Forms.TextBox
    Friend WithEvents cmbStation As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeletePartItem As System.Windows.Forms.Button
    Friend WithEvents btnNewPartItem As System.Windows.Forms.Button
    Friend WithEvents btnSavePartItem As System.Windows.Forms.Button
    Friend WithEvents txtPartItemEditedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtPartItemEnteredBy As System.Windows.Forms.TextBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents txtPTLInputAddress As System.Windows.Forms.TextBox
    Friend WithEvents dgPartItem As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dtAlertExpire As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAlertID As System.Windows.Forms.TextBox
    Friend WithEvents btnDeleteAlert As System.Windows.Forms.Button
    Friend WithEvents btnNewAlert As System.Windows.Forms.Button
    Friend WithEvents btnSaveAlert As System.Windows.Forms.Button
    Friend WithEvents txtEditedByAlert As System.Windows.Forms.TextBox
    Friend WithEvents txtEnteredByAlert As System.Windows.Forms.TextBox
    Friend WithEvents txtAlert As System.Windows.Forms.TextBox
    Friend WithEvents dgAlert As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtTestInstructionID As System.Windows.Forms.TextBox
    Friend WithEvents cmbTestInstructions As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeleteTestInstruction As System.Windows.Forms.Button
    Friend WithEvents btnNewTestInstruction As System.Windows.Forms.Button
    Friend WithEvents btnSaveTestInstruction As System.Windows.Forms.Button
    Friend WithEvents txtEditedByTestInstruction As System.Windows.Forms.TextBox
    Friend WithEvents txtEnteredByTestInstruction As System.Windows.Forms.TextBox
    Friend WithEvents txtTestInstructionOrder As System.Windows.Forms.TextBox
    Friend WithEvents dgTestInstruction As System.Windows.Forms.DataGridView
    Friend WithEvents cmbTestInstructionStation As System.Windows.Forms.ComboBox
    Friend WithEvents txtColor As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPTLOutputAddress As System.Windows.Forms.TextBox
    Friend WithEvents chkTest As System.Windows.Forms.CheckBox
    Friend WithEvents chkScan As System.Windows.Forms.CheckBox
    Friend WithEvents chkPTL As System.Windows.Forms.CheckBox
    Friend WithEvents cmbItem As System.Windows.Forms.ComboBox
    Friend WithEvents txtTorqueJobOutput1 As System.Windows.Forms.TextBox
    Friend WithEvents chkRequiresTorque As System.Windows.Forms.CheckBox
    Friend WithEvents btnSaveStationTorque As System.Windows.Forms.Button
    Friend WithEvents txtPartStationLinkID As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobOutput3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobOutput2 As System.Windows.Forms.TextBox
    Friend WithEvents chkIsRightSideTrimPlate As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRearEndCover As System.Windows.Forms.CheckBox
    Friend WithEvents cmbItemLink As System.Windows.Forms.ComboBox
End Class
