<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StationEntryEdit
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
        Dim CartReleaseOutputAddresslabel As System.Windows.Forms.Label
        Dim NameLabel As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label57 As System.Windows.Forms.Label
        Dim Label41 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label28 As System.Windows.Forms.Label
        Dim Label27 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StationEntryEdit))
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtCartReleaseOutputAddress = New System.Windows.Forms.TextBox
        Me.cmbItem = New System.Windows.Forms.ComboBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.txtFileSuffix = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtTorqueJobPassInputAddress = New System.Windows.Forms.TextBox
        Me.txtTorqueJobStartOutputAddress = New System.Windows.Forms.TextBox
        Me.txtCartClearInputAddress = New System.Windows.Forms.TextBox
        Me.txtTorqueJobAddressOutput3 = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtTorqueJobAddressOutput2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddressOutput1 = New System.Windows.Forms.TextBox
        Me.txtAlarmOutputAddress = New System.Windows.Forms.TextBox
        Me.txtEditedBy = New System.Windows.Forms.TextBox
        Me.txtEnteredBy = New System.Windows.Forms.TextBox
        CartReleaseOutputAddresslabel = New System.Windows.Forms.Label
        NameLabel = New System.Windows.Forms.Label
        Label17 = New System.Windows.Forms.Label
        Label57 = New System.Windows.Forms.Label
        Label41 = New System.Windows.Forms.Label
        Label20 = New System.Windows.Forms.Label
        Label28 = New System.Windows.Forms.Label
        Label27 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CartReleaseOutputAddresslabel
        '
        CartReleaseOutputAddresslabel.AutoSize = True
        CartReleaseOutputAddresslabel.Location = New System.Drawing.Point(370, 48)
        CartReleaseOutputAddresslabel.Name = "Label1"
        CartReleaseOutputAddresslabel.Size = New System.Drawing.Size(147, 13)
        CartReleaseOutputAddresslabel.TabIndex = 569
        CartReleaseOutputAddresslabel.Text = "Cart Release Output Address:"
        '
        'NameLabel
        '
        NameLabel.AutoSize = True
        NameLabel.Location = New System.Drawing.Point(16, 48)
        NameLabel.Name = "NameLabel"
        NameLabel.Size = New System.Drawing.Size(38, 13)
        NameLabel.TabIndex = 555
        NameLabel.Text = "Name:"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(15, 74)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(55, 13)
        Label17.TabIndex = 567
        Label17.Text = "File Suffix:"
        '
        'Label57
        '
        Label57.AutoSize = True
        Label57.Location = New System.Drawing.Point(371, 126)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(149, 13)
        Label57.TabIndex = 565
        Label57.Text = "Torque Job Address Output 2:"
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(369, 22)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(112, 13)
        Label41.TabIndex = 557
        Label41.Text = "Alarm Output Address:"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(370, 100)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(149, 13)
        Label20.TabIndex = 564
        Label20.Text = "Torque Job Address Output 1:"
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Location = New System.Drawing.Point(16, 126)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(78, 13)
        Label28.TabIndex = 561
        Label28.Text = "Last Edited By:"
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Location = New System.Drawing.Point(16, 100)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(62, 13)
        Label27.TabIndex = 560
        Label27.Text = "Entered By:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(370, 74)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(124, 13)
        Label3.TabIndex = 573
        Label3.Text = "Cart Clear Input Address:"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(371, 152)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(149, 13)
        Label4.TabIndex = 571
        Label4.Text = "Torque Job Address Output 3:"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(369, 204)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(158, 13)
        Label5.TabIndex = 577
        Label5.Text = "Torque Job Pass Input Address:"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(369, 178)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(165, 13)
        Label6.TabIndex = 575
        Label6.Text = "Torque Job Start Output Address:"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(627, 12)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(103, 29)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(518, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(103, 29)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtCartReleaseOutputAddress
        '
        Me.txtCartReleaseOutputAddress.Location = New System.Drawing.Point(541, 45)
        Me.txtCartReleaseOutputAddress.Name = "txtCartReleaseOutputAddress"
        Me.txtCartReleaseOutputAddress.Size = New System.Drawing.Size(184, 20)
        Me.txtCartReleaseOutputAddress.TabIndex = 6
        '
        'cmbItem
        '
        Me.cmbItem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItem.FormattingEnabled = True
        Me.cmbItem.Location = New System.Drawing.Point(89, 12)
        Me.cmbItem.Name = "cmbItem"
        Me.cmbItem.Size = New System.Drawing.Size(282, 21)
        Me.cmbItem.TabIndex = 0
        '
        'txtID
        '
        Me.txtID.Enabled = False
        Me.txtID.Location = New System.Drawing.Point(115, 19)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(106, 20)
        Me.txtID.TabIndex = 0
        '
        'txtFileSuffix
        '
        Me.txtFileSuffix.Location = New System.Drawing.Point(114, 71)
        Me.txtFileSuffix.Name = "txtFileSuffix"
        Me.txtFileSuffix.Size = New System.Drawing.Size(240, 20)
        Me.txtFileSuffix.TabIndex = 2
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(9, 12)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(76, 13)
        Me.Label60.TabIndex = 573
        Me.Label60.Text = "Select Station:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobPassInputAddress)
        Me.GroupBox1.Controls.Add(Label5)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobStartOutputAddress)
        Me.GroupBox1.Controls.Add(Label6)
        Me.GroupBox1.Controls.Add(Me.txtCartClearInputAddress)
        Me.GroupBox1.Controls.Add(Label3)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobAddressOutput3)
        Me.GroupBox1.Controls.Add(Label4)
        Me.GroupBox1.Controls.Add(Me.txtCartReleaseOutputAddress)
        Me.GroupBox1.Controls.Add(CartReleaseOutputAddresslabel)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.txtFileSuffix)
        Me.GroupBox1.Controls.Add(NameLabel)
        Me.GroupBox1.Controls.Add(Label17)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobAddressOutput2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Label57)
        Me.GroupBox1.Controls.Add(Label41)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobAddressOutput1)
        Me.GroupBox1.Controls.Add(Me.txtAlarmOutputAddress)
        Me.GroupBox1.Controls.Add(Label20)
        Me.GroupBox1.Controls.Add(Label28)
        Me.GroupBox1.Controls.Add(Me.txtEditedBy)
        Me.GroupBox1.Controls.Add(Label27)
        Me.GroupBox1.Controls.Add(Me.txtEnteredBy)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(732, 232)
        Me.GroupBox1.TabIndex = 574
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Station Info"
        '
        'txtTorqueJobPassInputAddress
        '
        Me.txtTorqueJobPassInputAddress.Location = New System.Drawing.Point(541, 201)
        Me.txtTorqueJobPassInputAddress.Name = "txtTorqueJobPassInputAddress"
        Me.txtTorqueJobPassInputAddress.Size = New System.Drawing.Size(185, 20)
        Me.txtTorqueJobPassInputAddress.TabIndex = 12
        '
        'txtTorqueJobStartOutputAddress
        '
        Me.txtTorqueJobStartOutputAddress.Location = New System.Drawing.Point(541, 175)
        Me.txtTorqueJobStartOutputAddress.Name = "txtTorqueJobStartOutputAddress"
        Me.txtTorqueJobStartOutputAddress.Size = New System.Drawing.Size(185, 20)
        Me.txtTorqueJobStartOutputAddress.TabIndex = 11
        '
        'txtCartClearInputAddress
        '
        Me.txtCartClearInputAddress.Location = New System.Drawing.Point(541, 71)
        Me.txtCartClearInputAddress.Name = "txtCartClearInputAddress"
        Me.txtCartClearInputAddress.Size = New System.Drawing.Size(184, 20)
        Me.txtCartClearInputAddress.TabIndex = 7
        '
        'txtTorqueJobAddressOutput3
        '
        Me.txtTorqueJobAddressOutput3.Location = New System.Drawing.Point(539, 149)
        Me.txtTorqueJobAddressOutput3.Name = "txtTorqueJobAddressOutput3"
        Me.txtTorqueJobAddressOutput3.Size = New System.Drawing.Size(185, 20)
        Me.txtTorqueJobAddressOutput3.TabIndex = 10
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(115, 45)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(239, 20)
        Me.txtName.TabIndex = 1
        '
        'txtTorqueJobAddressOutput2
        '
        Me.txtTorqueJobAddressOutput2.Location = New System.Drawing.Point(539, 123)
        Me.txtTorqueJobAddressOutput2.Name = "txtTorqueJobAddressOutput2"
        Me.txtTorqueJobAddressOutput2.Size = New System.Drawing.Size(185, 20)
        Me.txtTorqueJobAddressOutput2.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 556
        Me.Label2.Text = "ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTorqueJobAddressOutput1
        '
        Me.txtTorqueJobAddressOutput1.Location = New System.Drawing.Point(541, 97)
        Me.txtTorqueJobAddressOutput1.Name = "txtTorqueJobAddressOutput1"
        Me.txtTorqueJobAddressOutput1.Size = New System.Drawing.Size(184, 20)
        Me.txtTorqueJobAddressOutput1.TabIndex = 8
        '
        'txtAlarmOutputAddress
        '
        Me.txtAlarmOutputAddress.Location = New System.Drawing.Point(540, 19)
        Me.txtAlarmOutputAddress.Name = "txtAlarmOutputAddress"
        Me.txtAlarmOutputAddress.Size = New System.Drawing.Size(184, 20)
        Me.txtAlarmOutputAddress.TabIndex = 5
        '
        'txtEditedBy
        '
        Me.txtEditedBy.Enabled = False
        Me.txtEditedBy.Location = New System.Drawing.Point(115, 123)
        Me.txtEditedBy.Name = "txtEditedBy"
        Me.txtEditedBy.Size = New System.Drawing.Size(239, 20)
        Me.txtEditedBy.TabIndex = 4
        '
        'txtEnteredBy
        '
        Me.txtEnteredBy.Enabled = False
        Me.txtEnteredBy.Location = New System.Drawing.Point(115, 97)
        Me.txtEnteredBy.Name = "txtEnteredBy"
        Me.txtEnteredBy.Size = New System.Drawing.Size(239, 20)
        Me.txtEnteredBy.TabIndex = 3
        '
        'StationEntryEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 283)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cmbItem)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StationEntryEdit"
        Me.Text = "Station Entry/Edit"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtCartReleaseOutputAddress As System.Windows.Forms.TextBox
    Friend WithEvents cmbItem As System.Windows.Forms.ComboBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtFileSuffix As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCartClearInputAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobAddressOutput3 As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobAddressOutput2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTorqueJobAddressOutput1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAlarmOutputAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtEditedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtEnteredBy As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobPassInputAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobStartOutputAddress As System.Windows.Forms.TextBox
End Class
