<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDI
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompanySetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkstationSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkInstructionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkInstructionViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdminstrativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemEntryEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PartEntryEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StationEntryEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestInstructionsEntryEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserEntryEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelFormatEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ProductionToolStripMenuItem, Me.WorkInstructionsToolStripMenuItem, Me.AdminstrativeToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(632, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanySetupToolStripMenuItem, Me.WorkstationSetupToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CompanySetupToolStripMenuItem
        '
        Me.CompanySetupToolStripMenuItem.Name = "CompanySetupToolStripMenuItem"
        Me.CompanySetupToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.CompanySetupToolStripMenuItem.Text = "Company Setup"
        '
        'WorkstationSetupToolStripMenuItem
        '
        Me.WorkstationSetupToolStripMenuItem.Name = "WorkstationSetupToolStripMenuItem"
        Me.WorkstationSetupToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.WorkstationSetupToolStripMenuItem.Text = "Workstation Setup"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ProductionToolStripMenuItem
        '
        Me.ProductionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainToolStripMenuItem})
        Me.ProductionToolStripMenuItem.Name = "ProductionToolStripMenuItem"
        Me.ProductionToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.ProductionToolStripMenuItem.Text = "Production"
        '
        'MainToolStripMenuItem
        '
        Me.MainToolStripMenuItem.Name = "MainToolStripMenuItem"
        Me.MainToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.MainToolStripMenuItem.Text = "Main"
        '
        'WorkInstructionsToolStripMenuItem
        '
        Me.WorkInstructionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkInstructionViewerToolStripMenuItem})
        Me.WorkInstructionsToolStripMenuItem.Name = "WorkInstructionsToolStripMenuItem"
        Me.WorkInstructionsToolStripMenuItem.Size = New System.Drawing.Size(112, 20)
        Me.WorkInstructionsToolStripMenuItem.Text = "Work Instructions"
        '
        'WorkInstructionViewerToolStripMenuItem
        '
        Me.WorkInstructionViewerToolStripMenuItem.Name = "WorkInstructionViewerToolStripMenuItem"
        Me.WorkInstructionViewerToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.WorkInstructionViewerToolStripMenuItem.Text = "Work Instruction Viewer"
        '
        'AdminstrativeToolStripMenuItem
        '
        Me.AdminstrativeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemEntryEditToolStripMenuItem, Me.LabelFormatEditToolStripMenuItem, Me.PartEntryEditToolStripMenuItem, Me.StationEntryEditToolStripMenuItem, Me.TestInstructionsEntryEditToolStripMenuItem, Me.UserEntryEditToolStripMenuItem})
        Me.AdminstrativeToolStripMenuItem.Name = "AdminstrativeToolStripMenuItem"
        Me.AdminstrativeToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.AdminstrativeToolStripMenuItem.Text = "Adminstrative"
        '
        'ItemEntryEditToolStripMenuItem
        '
        Me.ItemEntryEditToolStripMenuItem.Name = "ItemEntryEditToolStripMenuItem"
        Me.ItemEntryEditToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ItemEntryEditToolStripMenuItem.Text = "Item Entry/Edit"
        '
        'PartEntryEditToolStripMenuItem
        '
        Me.PartEntryEditToolStripMenuItem.Name = "PartEntryEditToolStripMenuItem"
        Me.PartEntryEditToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.PartEntryEditToolStripMenuItem.Text = "Part Entry/Edit"
        '
        'StationEntryEditToolStripMenuItem
        '
        Me.StationEntryEditToolStripMenuItem.Name = "StationEntryEditToolStripMenuItem"
        Me.StationEntryEditToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.StationEntryEditToolStripMenuItem.Text = "Station Entry/Edit"
        '
        'TestInstructionsEntryEditToolStripMenuItem
        '
        Me.TestInstructionsEntryEditToolStripMenuItem.Name = "TestInstructionsEntryEditToolStripMenuItem"
        Me.TestInstructionsEntryEditToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.TestInstructionsEntryEditToolStripMenuItem.Text = "Test Instructions Entry/Edit"
        '
        'UserEntryEditToolStripMenuItem
        '
        Me.UserEntryEditToolStripMenuItem.Name = "UserEntryEditToolStripMenuItem"
        Me.UserEntryEditToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.UserEntryEditToolStripMenuItem.Text = "User Entry/Edit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.UpdateToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.UpdateToolStripMenuItem.Text = "Update"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'LabelFormatEditToolStripMenuItem
        '
        Me.LabelFormatEditToolStripMenuItem.Name = "LabelFormatEditToolStripMenuItem"
        Me.LabelFormatEditToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.LabelFormatEditToolStripMenuItem.Text = "Label Format Edit"
        '
        'MDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDI"
        Me.Text = "Bellevik"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanySetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdminstrativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserEntryEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkstationSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PartEntryEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkInstructionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkInstructionViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestInstructionsEntryEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemEntryEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StationEntryEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelFormatEditToolStripMenuItem As ToolStripMenuItem
End Class
