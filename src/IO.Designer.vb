<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IO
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IO))
        Me.dgInputs = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgOutputs = New System.Windows.Forms.DataGridView()
        Me.dgTurnOffOutputWhenInputOff = New System.Windows.Forms.DataGridView()
        Me.tmrScan = New System.Windows.Forms.Timer(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtWagoPort = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtWagoIP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtWagoScanInterval = New System.Windows.Forms.TextBox()
        Me.txtWagoUnitID = New System.Windows.Forms.TextBox()
        Me.lblUnitId = New System.Windows.Forms.Label()
        Me.dgOutputPulse = New System.Windows.Forms.DataGridView()
        CType(Me.dgInputs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgOutputs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTurnOffOutputWhenInputOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgOutputPulse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgInputs
        '
        Me.dgInputs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgInputs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgInputs.Location = New System.Drawing.Point(12, 82)
        Me.dgInputs.Name = "dgInputs"
        Me.dgInputs.Size = New System.Drawing.Size(188, 119)
        Me.dgInputs.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Inputs"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(203, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Outputs"
        '
        'dgOutputs
        '
        Me.dgOutputs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgOutputs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgOutputs.Location = New System.Drawing.Point(206, 82)
        Me.dgOutputs.Name = "dgOutputs"
        Me.dgOutputs.Size = New System.Drawing.Size(192, 51)
        Me.dgOutputs.TabIndex = 2
        '
        'dgTurnOffOutputWhenInputOff
        '
        Me.dgTurnOffOutputWhenInputOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgTurnOffOutputWhenInputOff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTurnOffOutputWhenInputOff.Location = New System.Drawing.Point(206, 139)
        Me.dgTurnOffOutputWhenInputOff.Name = "dgTurnOffOutputWhenInputOff"
        Me.dgTurnOffOutputWhenInputOff.Size = New System.Drawing.Size(192, 36)
        Me.dgTurnOffOutputWhenInputOff.TabIndex = 4
        '
        'tmrScan
        '
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 570
        Me.Label16.Text = "Wago Port:"
        '
        'txtWagoPort
        '
        Me.txtWagoPort.Location = New System.Drawing.Point(97, 38)
        Me.txtWagoPort.Name = "txtWagoPort"
        Me.txtWagoPort.Size = New System.Drawing.Size(103, 20)
        Me.txtWagoPort.TabIndex = 569
        Me.txtWagoPort.Text = "502"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 568
        Me.Label15.Text = "Wago IP:"
        '
        'txtWagoIP
        '
        Me.txtWagoIP.Location = New System.Drawing.Point(97, 12)
        Me.txtWagoIP.Name = "txtWagoIP"
        Me.txtWagoIP.Size = New System.Drawing.Size(103, 20)
        Me.txtWagoIP.TabIndex = 567
        Me.txtWagoIP.Text = "192.168.99.230"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(206, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 572
        Me.Label3.Text = "Wago Scan Interval:"
        '
        'txtWagoScanInterval
        '
        Me.txtWagoScanInterval.Location = New System.Drawing.Point(317, 38)
        Me.txtWagoScanInterval.Name = "txtWagoScanInterval"
        Me.txtWagoScanInterval.Size = New System.Drawing.Size(81, 20)
        Me.txtWagoScanInterval.TabIndex = 571
        Me.txtWagoScanInterval.Text = "500"
        '
        'txtWagoUnitID
        '
        Me.txtWagoUnitID.Location = New System.Drawing.Point(317, 12)
        Me.txtWagoUnitID.Name = "txtWagoUnitID"
        Me.txtWagoUnitID.Size = New System.Drawing.Size(81, 20)
        Me.txtWagoUnitID.TabIndex = 576
        Me.txtWagoUnitID.Text = "0"
        '
        'lblUnitId
        '
        Me.lblUnitId.AutoSize = True
        Me.lblUnitId.Location = New System.Drawing.Point(236, 15)
        Me.lblUnitId.Name = "lblUnitId"
        Me.lblUnitId.Size = New System.Drawing.Size(75, 13)
        Me.lblUnitId.TabIndex = 575
        Me.lblUnitId.Text = "Wago Unit ID:"
        '
        'dgOutputPulse
        '
        Me.dgOutputPulse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgOutputPulse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgOutputPulse.Location = New System.Drawing.Point(206, 181)
        Me.dgOutputPulse.Name = "dgOutputPulse"
        Me.dgOutputPulse.Size = New System.Drawing.Size(192, 20)
        Me.dgOutputPulse.TabIndex = 577
        '
        'IO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 204)
        Me.Controls.Add(Me.dgOutputPulse)
        Me.Controls.Add(Me.txtWagoUnitID)
        Me.Controls.Add(Me.lblUnitId)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWagoScanInterval)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtWagoPort)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtWagoIP)
        Me.Controls.Add(Me.dgTurnOffOutputWhenInputOff)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgOutputs)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgInputs)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "IO"
        Me.Text = "IO"
        CType(Me.dgInputs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgOutputs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTurnOffOutputWhenInputOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgOutputPulse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgInputs As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgOutputs As System.Windows.Forms.DataGridView
    Friend WithEvents dgTurnOffOutputWhenInputOff As System.Windows.Forms.DataGridView
    Friend WithEvents tmrScan As System.Windows.Forms.Timer
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtWagoPort As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtWagoIP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWagoScanInterval As System.Windows.Forms.TextBox
    Private WithEvents txtWagoUnitID As System.Windows.Forms.TextBox
    Private WithEvents lblUnitId As System.Windows.Forms.Label
    Friend WithEvents dgOutputPulse As System.Windows.Forms.DataGridView
End Class
