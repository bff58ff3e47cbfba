<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkstationSetup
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
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim NameLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkstationSetup))
        Me.txtLabelPrinter = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtWorkstationName = New System.Windows.Forms.TextBox()
        Me.txtWorkInstructionFolder = New System.Windows.Forms.TextBox()
        Me.cmbStation = New System.Windows.Forms.ComboBox()
        Me.txtTestInstructionFolder = New System.Windows.Forms.TextBox()
        Label3 = New System.Windows.Forms.Label()
        NameLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(8, 41)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(69, 13)
        Label3.TabIndex = 138
        Label3.Text = "Label Printer:"
        '
        'NameLabel
        '
        NameLabel.AutoSize = True
        NameLabel.Location = New System.Drawing.Point(8, 15)
        NameLabel.Name = "NameLabel"
        NameLabel.Size = New System.Drawing.Size(98, 13)
        NameLabel.TabIndex = 131
        NameLabel.Text = "Workstation Name:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(8, 67)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(120, 13)
        Label1.TabIndex = 140
        Label1.Text = "Work Instruction Folder:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(8, 119)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(43, 13)
        Label2.TabIndex = 142
        Label2.Text = "Station:"
        '
        'txtLabelPrinter
        '
        Me.txtLabelPrinter.Location = New System.Drawing.Point(134, 38)
        Me.txtLabelPrinter.Name = "txtLabelPrinter"
        Me.txtLabelPrinter.Size = New System.Drawing.Size(247, 20)
        Me.txtLabelPrinter.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(276, 148)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(105, 25)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(165, 148)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(105, 25)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtWorkstationName
        '
        Me.txtWorkstationName.Location = New System.Drawing.Point(134, 12)
        Me.txtWorkstationName.Name = "txtWorkstationName"
        Me.txtWorkstationName.Size = New System.Drawing.Size(247, 20)
        Me.txtWorkstationName.TabIndex = 0
        '
        'txtWorkInstructionFolder
        '
        Me.txtWorkInstructionFolder.Location = New System.Drawing.Point(134, 64)
        Me.txtWorkInstructionFolder.Name = "txtWorkInstructionFolder"
        Me.txtWorkInstructionFolder.Size = New System.Drawing.Size(247, 20)
        Me.txtWorkInstructionFolder.TabIndex = 2
        '
        'cmbStation
        '
        Me.cmbStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStation.FormattingEnabled = True
        Me.cmbStation.Location = New System.Drawing.Point(134, 116)
        Me.cmbStation.Name = "cmbStation"
        Me.cmbStation.Size = New System.Drawing.Size(247, 21)
        Me.cmbStation.TabIndex = 4
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(8, 93)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(115, 13)
        Label4.TabIndex = 144
        Label4.Text = "Test Instruction Folder:"
        '
        'txtTestInstructionFolder
        '
        Me.txtTestInstructionFolder.Location = New System.Drawing.Point(134, 90)
        Me.txtTestInstructionFolder.Name = "txtTestInstructionFolder"
        Me.txtTestInstructionFolder.Size = New System.Drawing.Size(247, 20)
        Me.txtTestInstructionFolder.TabIndex = 3
        '
        'WorkstationSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 182)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Me.txtTestInstructionFolder)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.cmbStation)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.txtWorkInstructionFolder)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Me.txtLabelPrinter)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(NameLabel)
        Me.Controls.Add(Me.txtWorkstationName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WorkstationSetup"
        Me.Text = "Workstation Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLabelPrinter As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtWorkstationName As System.Windows.Forms.TextBox
    Friend WithEvents txtWorkInstructionFolder As System.Windows.Forms.TextBox
    Friend WithEvents cmbStation As System.Windows.Forms.ComboBox
    Friend WithEvents txtTestInstructionFolder As System.Windows.Forms.TextBox
End Class
