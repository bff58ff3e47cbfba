<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemEntryEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemEntryEdit))
        Me.txtColor = New System.Windows.Forms.TextBox
        Me.txtColorCode = New System.Windows.Forms.TextBox
        Me.txtItemNumber = New System.Windows.Forms.TextBox
        Me.txtEditedBy = New System.Windows.Forms.TextBox
        Me.txtEnteredBy = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtGMPartNumber = New System.Windows.Forms.TextBox
        Me.cmbItem = New System.Windows.Forms.ComboBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSAPNumber = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkIsRearEndCover = New System.Windows.Forms.CheckBox
        Me.chkIsRightSideTrimPlate = New System.Windows.Forms.CheckBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Dim Label17 As System.Windows.Forms.Label
        Dim Label57 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label27 As System.Windows.Forms.Label
        Dim Label28 As System.Windows.Forms.Label
        Dim Label41 As System.Windows.Forms.Label
        Dim NameLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Label17 = New System.Windows.Forms.Label
        Label57 = New System.Windows.Forms.Label
        Label20 = New System.Windows.Forms.Label
        Label27 = New System.Windows.Forms.Label
        Label28 = New System.Windows.Forms.Label
        Label41 = New System.Windows.Forms.Label
        NameLabel = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(381, 74)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(34, 13)
        Label17.TabIndex = 567
        Label17.Text = "Color:"
        '
        'Label57
        '
        Label57.AutoSize = True
        Label57.Location = New System.Drawing.Point(381, 48)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(62, 13)
        Label57.TabIndex = 565
        Label57.Text = "Color Code:"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(16, 100)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(70, 13)
        Label20.TabIndex = 564
        Label20.Text = "Item Number:"
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Location = New System.Drawing.Point(381, 100)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(62, 13)
        Label27.TabIndex = 560
        Label27.Text = "Entered By:"
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Location = New System.Drawing.Point(381, 126)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(78, 13)
        Label28.TabIndex = 561
        Label28.Text = "Last Edited By:"
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(16, 74)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(89, 13)
        Label41.TabIndex = 557
        Label41.Text = "GM Part Number:"
        '
        'NameLabel
        '
        NameLabel.AutoSize = True
        NameLabel.Location = New System.Drawing.Point(16, 48)
        NameLabel.Name = "NameLabel"
        NameLabel.Size = New System.Drawing.Size(71, 13)
        NameLabel.TabIndex = 555
        NameLabel.Text = "SAP Number:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(16, 126)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(63, 13)
        Label1.TabIndex = 569
        Label1.Text = "Description:"
        '
        'txtColor
        '
        Me.txtColor.Location = New System.Drawing.Point(480, 71)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.Size = New System.Drawing.Size(240, 20)
        Me.txtColor.TabIndex = 8
        '
        'txtColorCode
        '
        Me.txtColorCode.Location = New System.Drawing.Point(480, 45)
        Me.txtColorCode.Name = "txtColorCode"
        Me.txtColorCode.Size = New System.Drawing.Size(240, 20)
        Me.txtColorCode.TabIndex = 7
        '
        'txtItemNumber
        '
        Me.txtItemNumber.Location = New System.Drawing.Point(115, 97)
        Me.txtItemNumber.Name = "txtItemNumber"
        Me.txtItemNumber.Size = New System.Drawing.Size(239, 20)
        Me.txtItemNumber.TabIndex = 3
        '
        'txtEditedBy
        '
        Me.txtEditedBy.Enabled = False
        Me.txtEditedBy.Location = New System.Drawing.Point(480, 123)
        Me.txtEditedBy.Name = "txtEditedBy"
        Me.txtEditedBy.Size = New System.Drawing.Size(239, 20)
        Me.txtEditedBy.TabIndex = 10
        '
        'txtEnteredBy
        '
        Me.txtEnteredBy.Enabled = False
        Me.txtEnteredBy.Location = New System.Drawing.Point(480, 97)
        Me.txtEnteredBy.Name = "txtEnteredBy"
        Me.txtEnteredBy.Size = New System.Drawing.Size(239, 20)
        Me.txtEnteredBy.TabIndex = 9
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(10, 12)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(63, 13)
        Me.Label60.TabIndex = 551
        Me.Label60.Text = "Select Item:"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(628, 12)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(103, 29)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(410, 12)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(103, 29)
        Me.btnNew.TabIndex = 1
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(519, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(103, 29)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtGMPartNumber
        '
        Me.txtGMPartNumber.Location = New System.Drawing.Point(115, 71)
        Me.txtGMPartNumber.Name = "txtGMPartNumber"
        Me.txtGMPartNumber.Size = New System.Drawing.Size(239, 20)
        Me.txtGMPartNumber.TabIndex = 2
        '
        'cmbItem
        '
        Me.cmbItem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItem.FormattingEnabled = True
        Me.cmbItem.Location = New System.Drawing.Point(90, 12)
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
        'txtSAPNumber
        '
        Me.txtSAPNumber.Location = New System.Drawing.Point(115, 45)
        Me.txtSAPNumber.Name = "txtSAPNumber"
        Me.txtSAPNumber.Size = New System.Drawing.Size(239, 20)
        Me.txtSAPNumber.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIsRearEndCover)
        Me.GroupBox1.Controls.Add(Me.chkIsRightSideTrimPlate)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Label1)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.txtColor)
        Me.GroupBox1.Controls.Add(NameLabel)
        Me.GroupBox1.Controls.Add(Label17)
        Me.GroupBox1.Controls.Add(Me.txtSAPNumber)
        Me.GroupBox1.Controls.Add(Me.txtColorCode)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Label57)
        Me.GroupBox1.Controls.Add(Label41)
        Me.GroupBox1.Controls.Add(Me.txtItemNumber)
        Me.GroupBox1.Controls.Add(Me.txtGMPartNumber)
        Me.GroupBox1.Controls.Add(Label20)
        Me.GroupBox1.Controls.Add(Label28)
        Me.GroupBox1.Controls.Add(Me.txtEditedBy)
        Me.GroupBox1.Controls.Add(Label27)
        Me.GroupBox1.Controls.Add(Me.txtEnteredBy)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(732, 205)
        Me.GroupBox1.TabIndex = 568
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Item Info"
        '
        'chkIsRearEndCover
        '
        Me.chkIsRearEndCover.AutoSize = True
        Me.chkIsRearEndCover.Location = New System.Drawing.Point(181, 168)
        Me.chkIsRearEndCover.Name = "chkIsRearEndCover"
        Me.chkIsRearEndCover.Size = New System.Drawing.Size(113, 17)
        Me.chkIsRearEndCover.TabIndex = 6
        Me.chkIsRearEndCover.Text = "Is Rear End Cover"
        Me.chkIsRearEndCover.UseVisualStyleBackColor = True
        '
        'chkIsRightSideTrimPlate
        '
        Me.chkIsRightSideTrimPlate.AutoSize = True
        Me.chkIsRightSideTrimPlate.Location = New System.Drawing.Point(23, 168)
        Me.chkIsRightSideTrimPlate.Name = "chkIsRightSideTrimPlate"
        Me.chkIsRightSideTrimPlate.Size = New System.Drawing.Size(136, 17)
        Me.chkIsRightSideTrimPlate.TabIndex = 5
        Me.chkIsRightSideTrimPlate.Text = "Is Right Side Trim Plate"
        Me.chkIsRightSideTrimPlate.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(115, 123)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(239, 20)
        Me.txtDescription.TabIndex = 4
        '
        'ItemEntryEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 258)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cmbItem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ItemEntryEdit"
        Me.Text = "Item Entry/Edit"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtColor As System.Windows.Forms.TextBox
    Friend WithEvents txtColorCode As System.Windows.Forms.TextBox
    Friend WithEvents txtItemNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtEditedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtEnteredBy As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtGMPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents cmbItem As System.Windows.Forms.ComboBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSAPNumber As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents chkIsRearEndCover As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRightSideTrimPlate As System.Windows.Forms.CheckBox

End Class
