<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkInstructionViewer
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
        Dim Label41 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkInstructionViewer))
        Me.txtScanPart = New System.Windows.Forms.TextBox
        Me.wbDoc1 = New System.Windows.Forms.WebBrowser
        Me.wbDoc2 = New System.Windows.Forms.WebBrowser
        Me.txtScanBadge = New System.Windows.Forms.TextBox
        Me.lblAlert = New System.Windows.Forms.Label
        Me.pnlAlert = New System.Windows.Forms.Panel
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatusAS1 = New System.Windows.Forms.Label
        Me.btnRejectPart = New System.Windows.Forms.Button
        Me.btnAcceptPart = New System.Windows.Forms.Button
        Me.btnReleaseCarriage = New System.Windows.Forms.Button
        Me.btnFaultReset = New System.Windows.Forms.Button
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSAPNumberAS1 = New System.Windows.Forms.TextBox
        Me.txtScanItem = New System.Windows.Forms.TextBox
        Label41 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label20 = New System.Windows.Forms.Label
        Me.pnlAlert.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(3, 15)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(76, 13)
        Label41.TabIndex = 552
        Label41.Text = "Scan Console:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(233, 15)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(69, 13)
        Label2.TabIndex = 557
        Label2.Text = "Scan Badge:"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(465, 15)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(58, 13)
        Label20.TabIndex = 600
        Label20.Text = "Scan Item:"
        '
        'txtScanPart
        '
        Me.txtScanPart.Location = New System.Drawing.Point(83, 12)
        Me.txtScanPart.Name = "txtScanPart"
        Me.txtScanPart.Size = New System.Drawing.Size(144, 20)
        Me.txtScanPart.TabIndex = 0
        '
        'wbDoc1
        '
        Me.wbDoc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.wbDoc1.Location = New System.Drawing.Point(2, 38)
        Me.wbDoc1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbDoc1.Name = "wbDoc1"
        Me.wbDoc1.Size = New System.Drawing.Size(371, 345)
        Me.wbDoc1.TabIndex = 2
        Me.wbDoc1.Visible = False
        '
        'wbDoc2
        '
        Me.wbDoc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.wbDoc2.Location = New System.Drawing.Point(379, 38)
        Me.wbDoc2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbDoc2.Name = "wbDoc2"
        Me.wbDoc2.Size = New System.Drawing.Size(359, 345)
        Me.wbDoc2.TabIndex = 3
        Me.wbDoc2.Visible = False
        '
        'txtScanBadge
        '
        Me.txtScanBadge.Location = New System.Drawing.Point(308, 12)
        Me.txtScanBadge.Name = "txtScanBadge"
        Me.txtScanBadge.Size = New System.Drawing.Size(144, 20)
        Me.txtScanBadge.TabIndex = 556
        '
        'lblAlert
        '
        Me.lblAlert.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAlert.AutoSize = True
        Me.lblAlert.BackColor = System.Drawing.Color.Red
        Me.lblAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlert.ForeColor = System.Drawing.Color.White
        Me.lblAlert.Location = New System.Drawing.Point(5, 7)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(0, 46)
        Me.lblAlert.TabIndex = 558
        '
        'pnlAlert
        '
        Me.pnlAlert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAlert.BackColor = System.Drawing.Color.Red
        Me.pnlAlert.Controls.Add(Me.lblAlert)
        Me.pnlAlert.Location = New System.Drawing.Point(4, 482)
        Me.pnlAlert.Name = "pnlAlert"
        Me.pnlAlert.Size = New System.Drawing.Size(743, 60)
        Me.pnlAlert.TabIndex = 559
        '
        'Timer2
        '
        '
        'lblStatusAS1
        '
        Me.lblStatusAS1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusAS1.BackColor = System.Drawing.Color.White
        Me.lblStatusAS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatusAS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusAS1.ForeColor = System.Drawing.Color.White
        Me.lblStatusAS1.Location = New System.Drawing.Point(5, 412)
        Me.lblStatusAS1.Name = "lblStatusAS1"
        Me.lblStatusAS1.Size = New System.Drawing.Size(466, 64)
        Me.lblStatusAS1.TabIndex = 596
        Me.lblStatusAS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRejectPart
        '
        Me.btnRejectPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRejectPart.Location = New System.Drawing.Point(477, 434)
        Me.btnRejectPart.Name = "btnRejectPart"
        Me.btnRejectPart.Size = New System.Drawing.Size(132, 42)
        Me.btnRejectPart.TabIndex = 595
        Me.btnRejectPart.Text = "Reject Part"
        Me.btnRejectPart.UseVisualStyleBackColor = True
        '
        'btnAcceptPart
        '
        Me.btnAcceptPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptPart.Location = New System.Drawing.Point(477, 386)
        Me.btnAcceptPart.Name = "btnAcceptPart"
        Me.btnAcceptPart.Size = New System.Drawing.Size(132, 42)
        Me.btnAcceptPart.TabIndex = 594
        Me.btnAcceptPart.Text = "Accept Part "
        Me.btnAcceptPart.UseVisualStyleBackColor = True
        '
        'btnReleaseCarriage
        '
        Me.btnReleaseCarriage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReleaseCarriage.Location = New System.Drawing.Point(615, 434)
        Me.btnReleaseCarriage.Name = "btnReleaseCarriage"
        Me.btnReleaseCarriage.Size = New System.Drawing.Size(132, 42)
        Me.btnReleaseCarriage.TabIndex = 593
        Me.btnReleaseCarriage.Text = "Open Cart Stop"
        Me.btnReleaseCarriage.UseVisualStyleBackColor = True
        '
        'btnFaultReset
        '
        Me.btnFaultReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFaultReset.Location = New System.Drawing.Point(615, 386)
        Me.btnFaultReset.Name = "btnFaultReset"
        Me.btnFaultReset.Size = New System.Drawing.Size(132, 42)
        Me.btnFaultReset.TabIndex = 592
        Me.btnFaultReset.Text = "Fault Reset"
        Me.btnFaultReset.UseVisualStyleBackColor = True
        '
        'Timer3
        '
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 392)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 598
        Me.Label7.Text = "SAP Number:"
        '
        'txtSAPNumberAS1
        '
        Me.txtSAPNumberAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSAPNumberAS1.Enabled = False
        Me.txtSAPNumberAS1.Location = New System.Drawing.Point(85, 389)
        Me.txtSAPNumberAS1.Name = "txtSAPNumberAS1"
        Me.txtSAPNumberAS1.Size = New System.Drawing.Size(386, 20)
        Me.txtSAPNumberAS1.TabIndex = 597
        '
        'txtScanItem
        '
        Me.txtScanItem.Location = New System.Drawing.Point(529, 12)
        Me.txtScanItem.Name = "txtScanItem"
        Me.txtScanItem.Size = New System.Drawing.Size(144, 20)
        Me.txtScanItem.TabIndex = 599
        '
        'WorkInstructionViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 544)
        Me.Controls.Add(Me.txtScanItem)
        Me.Controls.Add(Label20)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSAPNumberAS1)
        Me.Controls.Add(Me.lblStatusAS1)
        Me.Controls.Add(Me.btnRejectPart)
        Me.Controls.Add(Me.btnAcceptPart)
        Me.Controls.Add(Me.btnReleaseCarriage)
        Me.Controls.Add(Me.btnFaultReset)
        Me.Controls.Add(Me.pnlAlert)
        Me.Controls.Add(Me.txtScanBadge)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.wbDoc2)
        Me.Controls.Add(Me.wbDoc1)
        Me.Controls.Add(Me.txtScanPart)
        Me.Controls.Add(Label41)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WorkInstructionViewer"
        Me.Text = "Work Instructions Viewer"
        Me.pnlAlert.ResumeLayout(False)
        Me.pnlAlert.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtScanPart As System.Windows.Forms.TextBox
    Friend WithEvents wbDoc1 As System.Windows.Forms.WebBrowser
    Friend WithEvents wbDoc2 As System.Windows.Forms.WebBrowser
    Friend WithEvents txtScanBadge As System.Windows.Forms.TextBox
    Friend WithEvents lblAlert As System.Windows.Forms.Label
    Friend WithEvents pnlAlert As System.Windows.Forms.Panel
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents lblStatusAS1 As System.Windows.Forms.Label
    Friend WithEvents btnRejectPart As System.Windows.Forms.Button
    Friend WithEvents btnAcceptPart As System.Windows.Forms.Button
    Friend WithEvents btnReleaseCarriage As System.Windows.Forms.Button
    Friend WithEvents btnFaultReset As System.Windows.Forms.Button
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSAPNumberAS1 As System.Windows.Forms.TextBox
    Friend WithEvents txtScanItem As System.Windows.Forms.TextBox
End Class
