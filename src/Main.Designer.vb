Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label19 As System.Windows.Forms.Label
        Dim Label40 As System.Windows.Forms.Label
        Dim Label42 As System.Windows.Forms.Label
        Dim Label59 As System.Windows.Forms.Label
        Dim Label61 As System.Windows.Forms.Label
        Dim Label78 As System.Windows.Forms.Label
        Dim Label80 As System.Windows.Forms.Label
        Dim Label97 As System.Windows.Forms.Label
        Dim Label99 As System.Windows.Forms.Label
        Dim Label116 As System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.MainTab = New System.Windows.Forms.TabPage
        Me.txtScanBadge = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMainLabelCount = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMainOrdersScanned = New System.Windows.Forms.TextBox
        Me.dgMain = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSAPBC = New System.Windows.Forms.TextBox
        Me.AssemblyStation1 = New System.Windows.Forms.TabPage
        Me.txtTorqueJobOutput3AS1 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobOutput2AS1 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobOutput1AS1 = New System.Windows.Forms.TextBox
        Me.dgPTLLightsTempAS1 = New System.Windows.Forms.DataGridView
        Me.txtScanItemAS1 = New System.Windows.Forms.TextBox
        Me.lblStatusAS1 = New System.Windows.Forms.Label
        Me.dgStationPTLInputsAS1 = New System.Windows.Forms.DataGridView
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtStationIDAS1 = New System.Windows.Forms.TextBox
        Me.btnRejectPartAS1 = New System.Windows.Forms.Button
        Me.btnAcceptPartAS1 = New System.Windows.Forms.Button
        Me.btnReleaseCarriageAS1 = New System.Windows.Forms.Button
        Me.btnFaultResetAS1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnResetTotalsAS1 = New System.Windows.Forms.Button
        Me.dgTotalsAS1 = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtTorqueJobPassAddressAS1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtTorqueJobStartAddressAS1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddress3AS1 = New System.Windows.Forms.TextBox
        Me.txtProductionIDAS1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.dgAS1 = New System.Windows.Forms.DataGridView
        Me.txtCartClearAddressAS1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddress2AS1 = New System.Windows.Forms.TextBox
        Me.txtColorAS1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCartReleaseAddressAS1 = New System.Windows.Forms.TextBox
        Me.txtColorCodeAS1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFinishAS1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLessFinishAS1 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobAddress1AS1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSAPNumberAS1 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtFaultAddressAS1 = New System.Windows.Forms.TextBox
        Me.txtScanBadgeAS1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtScanBarcodeAS1 = New System.Windows.Forms.TextBox
        Me.AssemblyStation2 = New System.Windows.Forms.TabPage
        Me.txtTorqueJobOutput3AS2 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobOutput2AS2 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobOutput1AS2 = New System.Windows.Forms.TextBox
        Me.dgPTLLightsTempAS2 = New System.Windows.Forms.DataGridView
        Me.txtScanItemAS2 = New System.Windows.Forms.TextBox
        Me.lblStatusAS2 = New System.Windows.Forms.Label
        Me.dgStationPTLInputsAS2 = New System.Windows.Forms.DataGridView
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtStationIDAS2 = New System.Windows.Forms.TextBox
        Me.btnRejectPartAS2 = New System.Windows.Forms.Button
        Me.btnAcceptPartAS2 = New System.Windows.Forms.Button
        Me.btnReleaseCarriageAS2 = New System.Windows.Forms.Button
        Me.btnFaultResetAS2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnResetTotalsAS2 = New System.Windows.Forms.Button
        Me.dgTotalsAS2 = New System.Windows.Forms.DataGridView
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtTorqueJobPassAddressAS2 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtTorqueJobStartAddressAS2 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddress3AS2 = New System.Windows.Forms.TextBox
        Me.txtProductionIDAS2 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.dgAS2 = New System.Windows.Forms.DataGridView
        Me.txtCartClearAddressAS2 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddress2AS2 = New System.Windows.Forms.TextBox
        Me.txtColorAS2 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtCartReleaseAddressAS2 = New System.Windows.Forms.TextBox
        Me.txtColorCodeAS2 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtFinishAS2 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtLessFinishAS2 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobAddress1AS2 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtSAPNumberAS2 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtFaultAddressAS2 = New System.Windows.Forms.TextBox
        Me.txtScanBadgeAS2 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtScanBarcodeAS2 = New System.Windows.Forms.TextBox
        Me.AssemblyStation3 = New System.Windows.Forms.TabPage
        Me.txtTorqueJobOutput3AS3 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobOutput2AS3 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobOutput1AS3 = New System.Windows.Forms.TextBox
        Me.dgPTLLightsTempAS3 = New System.Windows.Forms.DataGridView
        Me.txtScanItemAS3 = New System.Windows.Forms.TextBox
        Me.lblStatusAS3 = New System.Windows.Forms.Label
        Me.dgStationPTLInputsAS3 = New System.Windows.Forms.DataGridView
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtStationIDAS3 = New System.Windows.Forms.TextBox
        Me.btnRejectPartAS3 = New System.Windows.Forms.Button
        Me.btnAcceptPartAS3 = New System.Windows.Forms.Button
        Me.btnReleaseCarriageAS3 = New System.Windows.Forms.Button
        Me.btnFaultResetAS3 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnResetTotalsAS3 = New System.Windows.Forms.Button
        Me.dgTotalsAS3 = New System.Windows.Forms.DataGridView
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtTorqueJobPassAddressAS3 = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtTorqueJobStartAddressAS3 = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddress3AS3 = New System.Windows.Forms.TextBox
        Me.txtProductionIDAS3 = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.dgAS3 = New System.Windows.Forms.DataGridView
        Me.txtCartClearAddressAS3 = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddress2AS3 = New System.Windows.Forms.TextBox
        Me.txtColorAS3 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtCartReleaseAddressAS3 = New System.Windows.Forms.TextBox
        Me.txtColorCodeAS3 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtFinishAS3 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtLessFinishAS3 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobAddress1AS3 = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtSAPNumberAS3 = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtFaultAddressAS3 = New System.Windows.Forms.TextBox
        Me.txtScanBadgeAS3 = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.txtScanBarcodeAS3 = New System.Windows.Forms.TextBox
        Me.AssemblyStation4 = New System.Windows.Forms.TabPage
        Me.txtTorqueJobOutput3AS4 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobOutput2AS4 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobOutput1AS4 = New System.Windows.Forms.TextBox
        Me.dgPTLLightsTempAS4 = New System.Windows.Forms.DataGridView
        Me.txtScanItemAS4 = New System.Windows.Forms.TextBox
        Me.lblStatusAS4 = New System.Windows.Forms.Label
        Me.dgStationPTLInputsAS4 = New System.Windows.Forms.DataGridView
        Me.Label63 = New System.Windows.Forms.Label
        Me.txtStationIDAS4 = New System.Windows.Forms.TextBox
        Me.btnRejectPartAS4 = New System.Windows.Forms.Button
        Me.btnAcceptPartAS4 = New System.Windows.Forms.Button
        Me.btnReleaseCarriageAS4 = New System.Windows.Forms.Button
        Me.btnFaultResetAS4 = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btnResetTotalsAS4 = New System.Windows.Forms.Button
        Me.dgTotalsAS4 = New System.Windows.Forms.DataGridView
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtTorqueJobPassAddressAS4 = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.txtTorqueJobStartAddressAS4 = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddress3AS4 = New System.Windows.Forms.TextBox
        Me.txtProductionIDAS4 = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.dgAS4 = New System.Windows.Forms.DataGridView
        Me.txtCartClearAddressAS4 = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.txtTorqueJobAddress2AS4 = New System.Windows.Forms.TextBox
        Me.txtColorAS4 = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.txtCartReleaseAddressAS4 = New System.Windows.Forms.TextBox
        Me.txtColorCodeAS4 = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtFinishAS4 = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.txtLessFinishAS4 = New System.Windows.Forms.TextBox
        Me.txtTorqueJobAddress1AS4 = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.txtSAPNumberAS4 = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.txtFaultAddressAS4 = New System.Windows.Forms.TextBox
        Me.txtScanBadgeAS4 = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.txtScanBarcodeAS4 = New System.Windows.Forms.TextBox
        Me.PreAssemblyStation1 = New System.Windows.Forms.TabPage
        Me.dgPTLLightsTempPS1 = New System.Windows.Forms.DataGridView
        Me.txtScanItemPS1 = New System.Windows.Forms.TextBox
        Me.lblStatusPS1 = New System.Windows.Forms.Label
        Me.dgStationPTLInputsPS1 = New System.Windows.Forms.DataGridView
        Me.Label82 = New System.Windows.Forms.Label
        Me.txtStationIDPS1 = New System.Windows.Forms.TextBox
        Me.btnRejectPartPS1 = New System.Windows.Forms.Button
        Me.btnAcceptPartPS1 = New System.Windows.Forms.Button
        Me.btnFaultResetPS1 = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.btnResetTotalsPS1 = New System.Windows.Forms.Button
        Me.dgTotalsPS1 = New System.Windows.Forms.DataGridView
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.txtProductionIDPS1 = New System.Windows.Forms.TextBox
        Me.dgPS1 = New System.Windows.Forms.DataGridView
        Me.Label90 = New System.Windows.Forms.Label
        Me.txtColorPS1 = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.txtColorCodePS1 = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.txtFinishPS1 = New System.Windows.Forms.TextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.txtLessFinishPS1 = New System.Windows.Forms.TextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.txtSAPNumberPS1 = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.txtFaultAddressPS1 = New System.Windows.Forms.TextBox
        Me.txtScanBadgePS1 = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.txtScanBarcodePS1 = New System.Windows.Forms.TextBox
        Me.PreAssemblyStation2 = New System.Windows.Forms.TabPage
        Me.dgPTLLightsTempPS2 = New System.Windows.Forms.DataGridView
        Me.txtScanItemPS2 = New System.Windows.Forms.TextBox
        Me.lblStatusPS2 = New System.Windows.Forms.Label
        Me.dgStationPTLInputsPS2 = New System.Windows.Forms.DataGridView
        Me.Label101 = New System.Windows.Forms.Label
        Me.txtStationIDPS2 = New System.Windows.Forms.TextBox
        Me.btnRejectPartPS2 = New System.Windows.Forms.Button
        Me.btnAcceptPartPS2 = New System.Windows.Forms.Button
        Me.btnFaultResetPS2 = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.btnResetTotalsPS2 = New System.Windows.Forms.Button
        Me.dgTotalsPS2 = New System.Windows.Forms.DataGridView
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.txtProductionIDPS2 = New System.Windows.Forms.TextBox
        Me.dgPS2 = New System.Windows.Forms.DataGridView
        Me.Label109 = New System.Windows.Forms.Label
        Me.txtColorPS2 = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.txtColorCodePS2 = New System.Windows.Forms.TextBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.txtFinishPS2 = New System.Windows.Forms.TextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.txtLessFinishPS2 = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.txtSAPNumberPS2 = New System.Windows.Forms.TextBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.txtFaultAddressPS2 = New System.Windows.Forms.TextBox
        Me.txtScanBadgePS2 = New System.Windows.Forms.TextBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.txtScanBarcodePS2 = New System.Windows.Forms.TextBox
        Me.tmrScan = New System.Windows.Forms.Timer(Me.components)
        Label4 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label20 = New System.Windows.Forms.Label
        Label19 = New System.Windows.Forms.Label
        Label40 = New System.Windows.Forms.Label
        Label42 = New System.Windows.Forms.Label
        Label59 = New System.Windows.Forms.Label
        Label61 = New System.Windows.Forms.Label
        Label78 = New System.Windows.Forms.Label
        Label80 = New System.Windows.Forms.Label
        Label97 = New System.Windows.Forms.Label
        Label99 = New System.Windows.Forms.Label
        Label116 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.MainTab.SuspendLayout()
        CType(Me.dgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AssemblyStation1.SuspendLayout()
        CType(Me.dgPTLLightsTempAS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgStationPTLInputsAS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgTotalsAS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgAS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AssemblyStation2.SuspendLayout()
        CType(Me.dgPTLLightsTempAS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgStationPTLInputsAS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgTotalsAS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgAS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AssemblyStation3.SuspendLayout()
        CType(Me.dgPTLLightsTempAS3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgStationPTLInputsAS3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgTotalsAS3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgAS3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AssemblyStation4.SuspendLayout()
        CType(Me.dgPTLLightsTempAS4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgStationPTLInputsAS4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.dgTotalsAS4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.dgAS4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PreAssemblyStation1.SuspendLayout()
        CType(Me.dgPTLLightsTempPS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgStationPTLInputsPS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.dgTotalsPS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.dgPS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PreAssemblyStation2.SuspendLayout()
        CType(Me.dgPTLLightsTempPS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgStationPTLInputsPS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.dgTotalsPS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.dgPS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(363, 14)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(69, 13)
        Label4.TabIndex = 559
        Label4.Text = "Scan Badge:"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(259, 12)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(69, 13)
        Label5.TabIndex = 563
        Label5.Text = "Scan Badge:"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(488, 12)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(58, 13)
        Label20.TabIndex = 593
        Label20.Text = "Scan Item:"
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Location = New System.Drawing.Point(488, 12)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(58, 13)
        Label19.TabIndex = 620
        Label19.Text = "Scan Item:"
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Location = New System.Drawing.Point(259, 12)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(69, 13)
        Label40.TabIndex = 608
        Label40.Text = "Scan Badge:"
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Location = New System.Drawing.Point(488, 12)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(58, 13)
        Label42.TabIndex = 620
        Label42.Text = "Scan Item:"
        '
        'Label59
        '
        Label59.AutoSize = True
        Label59.Location = New System.Drawing.Point(259, 12)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(69, 13)
        Label59.TabIndex = 608
        Label59.Text = "Scan Badge:"
        '
        'Label61
        '
        Label61.AutoSize = True
        Label61.Location = New System.Drawing.Point(488, 12)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(58, 13)
        Label61.TabIndex = 620
        Label61.Text = "Scan Item:"
        '
        'Label78
        '
        Label78.AutoSize = True
        Label78.Location = New System.Drawing.Point(259, 12)
        Label78.Name = "Label78"
        Label78.Size = New System.Drawing.Size(69, 13)
        Label78.TabIndex = 608
        Label78.Text = "Scan Badge:"
        '
        'Label80
        '
        Label80.AutoSize = True
        Label80.Location = New System.Drawing.Point(488, 12)
        Label80.Name = "Label80"
        Label80.Size = New System.Drawing.Size(58, 13)
        Label80.TabIndex = 620
        Label80.Text = "Scan Item:"
        '
        'Label97
        '
        Label97.AutoSize = True
        Label97.Location = New System.Drawing.Point(259, 12)
        Label97.Name = "Label97"
        Label97.Size = New System.Drawing.Size(69, 13)
        Label97.TabIndex = 608
        Label97.Text = "Scan Badge:"
        '
        'Label99
        '
        Label99.AutoSize = True
        Label99.Location = New System.Drawing.Point(488, 12)
        Label99.Name = "Label99"
        Label99.Size = New System.Drawing.Size(58, 13)
        Label99.TabIndex = 620
        Label99.Text = "Scan Item:"
        '
        'Label116
        '
        Label116.AutoSize = True
        Label116.Location = New System.Drawing.Point(259, 12)
        Label116.Name = "Label116"
        Label116.Size = New System.Drawing.Size(69, 13)
        Label116.TabIndex = 608
        Label116.Text = "Scan Badge:"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.MainTab)
        Me.TabControl1.Controls.Add(Me.AssemblyStation1)
        Me.TabControl1.Controls.Add(Me.AssemblyStation2)
        Me.TabControl1.Controls.Add(Me.AssemblyStation3)
        Me.TabControl1.Controls.Add(Me.AssemblyStation4)
        Me.TabControl1.Controls.Add(Me.PreAssemblyStation1)
        Me.TabControl1.Controls.Add(Me.PreAssemblyStation2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1129, 616)
        Me.TabControl1.TabIndex = 1
        '
        'MainTab
        '
        Me.MainTab.Controls.Add(Me.txtScanBadge)
        Me.MainTab.Controls.Add(Label4)
        Me.MainTab.Controls.Add(Me.Label3)
        Me.MainTab.Controls.Add(Me.txtMainLabelCount)
        Me.MainTab.Controls.Add(Me.Label2)
        Me.MainTab.Controls.Add(Me.txtMainOrdersScanned)
        Me.MainTab.Controls.Add(Me.dgMain)
        Me.MainTab.Controls.Add(Me.Label1)
        Me.MainTab.Controls.Add(Me.txtSAPBC)
        Me.MainTab.Location = New System.Drawing.Point(4, 22)
        Me.MainTab.Name = "MainTab"
        Me.MainTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MainTab.Size = New System.Drawing.Size(1121, 590)
        Me.MainTab.TabIndex = 0
        Me.MainTab.Text = "Main"
        Me.MainTab.UseVisualStyleBackColor = True
        '
        'txtScanBadge
        '
        Me.txtScanBadge.Location = New System.Drawing.Point(438, 11)
        Me.txtScanBadge.Name = "txtScanBadge"
        Me.txtScanBadge.Size = New System.Drawing.Size(144, 20)
        Me.txtScanBadge.TabIndex = 558
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(255, 567)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Barcodes Printed:"
        '
        'txtMainLabelCount
        '
        Me.txtMainLabelCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMainLabelCount.Enabled = False
        Me.txtMainLabelCount.Location = New System.Drawing.Point(352, 564)
        Me.txtMainLabelCount.Name = "txtMainLabelCount"
        Me.txtMainLabelCount.Size = New System.Drawing.Size(112, 20)
        Me.txtMainLabelCount.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 567)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "SAP Orders Scanned:"
        '
        'txtMainOrdersScanned
        '
        Me.txtMainOrdersScanned.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMainOrdersScanned.Enabled = False
        Me.txtMainOrdersScanned.Location = New System.Drawing.Point(127, 564)
        Me.txtMainOrdersScanned.Name = "txtMainOrdersScanned"
        Me.txtMainOrdersScanned.Size = New System.Drawing.Size(110, 20)
        Me.txtMainOrdersScanned.TabIndex = 5
        '
        'dgMain
        '
        Me.dgMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMain.Location = New System.Drawing.Point(6, 37)
        Me.dgMain.Name = "dgMain"
        Me.dgMain.Size = New System.Drawing.Size(1109, 521)
        Me.dgMain.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Scan SAP Barcode:"
        '
        'txtSAPBC
        '
        Me.txtSAPBC.Location = New System.Drawing.Point(126, 11)
        Me.txtSAPBC.Name = "txtSAPBC"
        Me.txtSAPBC.Size = New System.Drawing.Size(230, 20)
        Me.txtSAPBC.TabIndex = 2
        '
        'AssemblyStation1
        '
        Me.AssemblyStation1.Controls.Add(Me.txtTorqueJobOutput3AS1)
        Me.AssemblyStation1.Controls.Add(Me.txtTorqueJobOutput2AS1)
        Me.AssemblyStation1.Controls.Add(Me.txtTorqueJobOutput1AS1)
        Me.AssemblyStation1.Controls.Add(Me.dgPTLLightsTempAS1)
        Me.AssemblyStation1.Controls.Add(Me.txtScanItemAS1)
        Me.AssemblyStation1.Controls.Add(Label20)
        Me.AssemblyStation1.Controls.Add(Me.lblStatusAS1)
        Me.AssemblyStation1.Controls.Add(Me.dgStationPTLInputsAS1)
        Me.AssemblyStation1.Controls.Add(Me.Label14)
        Me.AssemblyStation1.Controls.Add(Me.txtStationIDAS1)
        Me.AssemblyStation1.Controls.Add(Me.btnRejectPartAS1)
        Me.AssemblyStation1.Controls.Add(Me.btnAcceptPartAS1)
        Me.AssemblyStation1.Controls.Add(Me.btnReleaseCarriageAS1)
        Me.AssemblyStation1.Controls.Add(Me.btnFaultResetAS1)
        Me.AssemblyStation1.Controls.Add(Me.GroupBox2)
        Me.AssemblyStation1.Controls.Add(Me.GroupBox1)
        Me.AssemblyStation1.Controls.Add(Me.txtScanBadgeAS1)
        Me.AssemblyStation1.Controls.Add(Label5)
        Me.AssemblyStation1.Controls.Add(Me.Label6)
        Me.AssemblyStation1.Controls.Add(Me.txtScanBarcodeAS1)
        Me.AssemblyStation1.Location = New System.Drawing.Point(4, 22)
        Me.AssemblyStation1.Name = "AssemblyStation1"
        Me.AssemblyStation1.Padding = New System.Windows.Forms.Padding(3)
        Me.AssemblyStation1.Size = New System.Drawing.Size(1121, 590)
        Me.AssemblyStation1.TabIndex = 1
        Me.AssemblyStation1.Text = "Assembly Station 1"
        Me.AssemblyStation1.UseVisualStyleBackColor = True
        '
        'txtTorqueJobOutput3AS1
        '
        Me.txtTorqueJobOutput3AS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput3AS1.Location = New System.Drawing.Point(674, 502)
        Me.txtTorqueJobOutput3AS1.Name = "txtTorqueJobOutput3AS1"
        Me.txtTorqueJobOutput3AS1.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput3AS1.TabIndex = 604
        Me.txtTorqueJobOutput3AS1.Visible = False
        '
        'txtTorqueJobOutput2AS1
        '
        Me.txtTorqueJobOutput2AS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput2AS1.Location = New System.Drawing.Point(674, 482)
        Me.txtTorqueJobOutput2AS1.Name = "txtTorqueJobOutput2AS1"
        Me.txtTorqueJobOutput2AS1.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput2AS1.TabIndex = 603
        Me.txtTorqueJobOutput2AS1.Visible = False
        '
        'txtTorqueJobOutput1AS1
        '
        Me.txtTorqueJobOutput1AS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput1AS1.Location = New System.Drawing.Point(674, 463)
        Me.txtTorqueJobOutput1AS1.Name = "txtTorqueJobOutput1AS1"
        Me.txtTorqueJobOutput1AS1.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput1AS1.TabIndex = 602
        Me.txtTorqueJobOutput1AS1.Visible = False
        '
        'dgPTLLightsTempAS1
        '
        Me.dgPTLLightsTempAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPTLLightsTempAS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPTLLightsTempAS1.Location = New System.Drawing.Point(521, 463)
        Me.dgPTLLightsTempAS1.Name = "dgPTLLightsTempAS1"
        Me.dgPTLLightsTempAS1.Size = New System.Drawing.Size(122, 48)
        Me.dgPTLLightsTempAS1.TabIndex = 600
        Me.dgPTLLightsTempAS1.Visible = False
        '
        'txtScanItemAS1
        '
        Me.txtScanItemAS1.Location = New System.Drawing.Point(552, 9)
        Me.txtScanItemAS1.Name = "txtScanItemAS1"
        Me.txtScanItemAS1.Size = New System.Drawing.Size(144, 20)
        Me.txtScanItemAS1.TabIndex = 592
        '
        'lblStatusAS1
        '
        Me.lblStatusAS1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusAS1.BackColor = System.Drawing.Color.White
        Me.lblStatusAS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatusAS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusAS1.ForeColor = System.Drawing.Color.White
        Me.lblStatusAS1.Location = New System.Drawing.Point(508, 395)
        Me.lblStatusAS1.Name = "lblStatusAS1"
        Me.lblStatusAS1.Size = New System.Drawing.Size(601, 51)
        Me.lblStatusAS1.TabIndex = 591
        Me.lblStatusAS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatusAS1.Visible = False
        '
        'dgStationPTLInputsAS1
        '
        Me.dgStationPTLInputsAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgStationPTLInputsAS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgStationPTLInputsAS1.Location = New System.Drawing.Point(521, 517)
        Me.dgStationPTLInputsAS1.Name = "dgStationPTLInputsAS1"
        Me.dgStationPTLInputsAS1.Size = New System.Drawing.Size(122, 48)
        Me.dgStationPTLInputsAS1.TabIndex = 590
        Me.dgStationPTLInputsAS1.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(713, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 588
        Me.Label14.Text = "Station ID:"
        '
        'txtStationIDAS1
        '
        Me.txtStationIDAS1.Location = New System.Drawing.Point(793, 9)
        Me.txtStationIDAS1.Name = "txtStationIDAS1"
        Me.txtStationIDAS1.Size = New System.Drawing.Size(88, 20)
        Me.txtStationIDAS1.TabIndex = 587
        Me.txtStationIDAS1.Text = "1"
        '
        'btnRejectPartAS1
        '
        Me.btnRejectPartAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRejectPartAS1.Location = New System.Drawing.Point(839, 539)
        Me.btnRejectPartAS1.Name = "btnRejectPartAS1"
        Me.btnRejectPartAS1.Size = New System.Drawing.Size(132, 42)
        Me.btnRejectPartAS1.TabIndex = 580
        Me.btnRejectPartAS1.Text = "Reject Part"
        Me.btnRejectPartAS1.UseVisualStyleBackColor = True
        '
        'btnAcceptPartAS1
        '
        Me.btnAcceptPartAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptPartAS1.Location = New System.Drawing.Point(839, 491)
        Me.btnAcceptPartAS1.Name = "btnAcceptPartAS1"
        Me.btnAcceptPartAS1.Size = New System.Drawing.Size(132, 42)
        Me.btnAcceptPartAS1.TabIndex = 579
        Me.btnAcceptPartAS1.Text = "Accept Part "
        Me.btnAcceptPartAS1.UseVisualStyleBackColor = True
        '
        'btnReleaseCarriageAS1
        '
        Me.btnReleaseCarriageAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReleaseCarriageAS1.Location = New System.Drawing.Point(977, 539)
        Me.btnReleaseCarriageAS1.Name = "btnReleaseCarriageAS1"
        Me.btnReleaseCarriageAS1.Size = New System.Drawing.Size(132, 42)
        Me.btnReleaseCarriageAS1.TabIndex = 578
        Me.btnReleaseCarriageAS1.Text = "Open Cart Stop"
        Me.btnReleaseCarriageAS1.UseVisualStyleBackColor = True
        '
        'btnFaultResetAS1
        '
        Me.btnFaultResetAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFaultResetAS1.Location = New System.Drawing.Point(977, 491)
        Me.btnFaultResetAS1.Name = "btnFaultResetAS1"
        Me.btnFaultResetAS1.Size = New System.Drawing.Size(132, 42)
        Me.btnFaultResetAS1.TabIndex = 577
        Me.btnFaultResetAS1.Text = "Fault Reset"
        Me.btnFaultResetAS1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnResetTotalsAS1)
        Me.GroupBox2.Controls.Add(Me.dgTotalsAS1)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 394)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(491, 187)
        Me.GroupBox2.TabIndex = 576
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Station Data"
        '
        'btnResetTotalsAS1
        '
        Me.btnResetTotalsAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetTotalsAS1.Location = New System.Drawing.Point(432, 19)
        Me.btnResetTotalsAS1.Name = "btnResetTotalsAS1"
        Me.btnResetTotalsAS1.Size = New System.Drawing.Size(59, 51)
        Me.btnResetTotalsAS1.TabIndex = 1
        Me.btnResetTotalsAS1.Text = "Reset Totals"
        Me.btnResetTotalsAS1.UseVisualStyleBackColor = True
        '
        'dgTotalsAS1
        '
        Me.dgTotalsAS1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTotalsAS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTotalsAS1.Location = New System.Drawing.Point(6, 19)
        Me.dgTotalsAS1.Name = "dgTotalsAS1"
        Me.dgTotalsAS1.Size = New System.Drawing.Size(420, 162)
        Me.dgTotalsAS1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobPassAddressAS1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobStartAddressAS1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobAddress3AS1)
        Me.GroupBox1.Controls.Add(Me.txtProductionIDAS1)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.dgAS1)
        Me.GroupBox1.Controls.Add(Me.txtCartClearAddressAS1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobAddress2AS1)
        Me.GroupBox1.Controls.Add(Me.txtColorAS1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtCartReleaseAddressAS1)
        Me.GroupBox1.Controls.Add(Me.txtColorCodeAS1)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtFinishAS1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtLessFinishAS1)
        Me.GroupBox1.Controls.Add(Me.txtTorqueJobAddress1AS1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtSAPNumberAS1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtFaultAddressAS1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1109, 343)
        Me.GroupBox1.TabIndex = 575
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Current Part"
        '
        'txtTorqueJobPassAddressAS1
        '
        Me.txtTorqueJobPassAddressAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobPassAddressAS1.Location = New System.Drawing.Point(1034, 39)
        Me.txtTorqueJobPassAddressAS1.Name = "txtTorqueJobPassAddressAS1"
        Me.txtTorqueJobPassAddressAS1.Size = New System.Drawing.Size(57, 20)
        Me.txtTorqueJobPassAddressAS1.TabIndex = 606
        Me.txtTorqueJobPassAddressAS1.Visible = False
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(939, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 13)
        Me.Label18.TabIndex = 605
        Me.Label18.Text = "Torque Job Pass:"
        Me.Label18.Visible = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(939, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 13)
        Me.Label17.TabIndex = 604
        Me.Label17.Text = "Torque Job Start:"
        Me.Label17.Visible = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(791, 62)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 603
        Me.Label16.Text = "Torque Job 3:"
        Me.Label16.Visible = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(791, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 602
        Me.Label15.Text = "Torque Job 2:"
        Me.Label15.Visible = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(791, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 13)
        Me.Label23.TabIndex = 601
        Me.Label23.Text = "Torque Job 1:"
        Me.Label23.Visible = False
        '
        'txtTorqueJobStartAddressAS1
        '
        Me.txtTorqueJobStartAddressAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobStartAddressAS1.Location = New System.Drawing.Point(1034, 19)
        Me.txtTorqueJobStartAddressAS1.Name = "txtTorqueJobStartAddressAS1"
        Me.txtTorqueJobStartAddressAS1.Size = New System.Drawing.Size(57, 20)
        Me.txtTorqueJobStartAddressAS1.TabIndex = 600
        Me.txtTorqueJobStartAddressAS1.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 587
        Me.Label12.Text = "Part ID:"
        '
        'txtTorqueJobAddress3AS1
        '
        Me.txtTorqueJobAddress3AS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress3AS1.Location = New System.Drawing.Point(870, 59)
        Me.txtTorqueJobAddress3AS1.Name = "txtTorqueJobAddress3AS1"
        Me.txtTorqueJobAddress3AS1.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress3AS1.TabIndex = 599
        Me.txtTorqueJobAddress3AS1.Visible = False
        '
        'txtProductionIDAS1
        '
        Me.txtProductionIDAS1.Enabled = False
        Me.txtProductionIDAS1.Location = New System.Drawing.Point(110, 16)
        Me.txtProductionIDAS1.Name = "txtProductionIDAS1"
        Me.txtProductionIDAS1.Size = New System.Drawing.Size(230, 20)
        Me.txtProductionIDAS1.TabIndex = 586
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(677, 62)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 598
        Me.Label22.Text = "Cart Clear:"
        Me.Label22.Visible = False
        '
        'dgAS1
        '
        Me.dgAS1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgAS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAS1.Location = New System.Drawing.Point(9, 97)
        Me.dgAS1.Name = "dgAS1"
        Me.dgAS1.Size = New System.Drawing.Size(1094, 240)
        Me.dgAS1.TabIndex = 585
        '
        'txtCartClearAddressAS1
        '
        Me.txtCartClearAddressAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartClearAddressAS1.Location = New System.Drawing.Point(737, 59)
        Me.txtCartClearAddressAS1.Name = "txtCartClearAddressAS1"
        Me.txtCartClearAddressAS1.Size = New System.Drawing.Size(48, 20)
        Me.txtCartClearAddressAS1.TabIndex = 597
        Me.txtCartClearAddressAS1.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(362, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 584
        Me.Label11.Text = "Color:"
        '
        'txtTorqueJobAddress2AS1
        '
        Me.txtTorqueJobAddress2AS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress2AS1.Location = New System.Drawing.Point(870, 35)
        Me.txtTorqueJobAddress2AS1.Name = "txtTorqueJobAddress2AS1"
        Me.txtTorqueJobAddress2AS1.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress2AS1.TabIndex = 596
        Me.txtTorqueJobAddress2AS1.Visible = False
        '
        'txtColorAS1
        '
        Me.txtColorAS1.Enabled = False
        Me.txtColorAS1.Location = New System.Drawing.Point(437, 68)
        Me.txtColorAS1.Name = "txtColorAS1"
        Me.txtColorAS1.Size = New System.Drawing.Size(230, 20)
        Me.txtColorAS1.TabIndex = 583
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(677, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 595
        Me.Label21.Text = "Cart Stop:"
        Me.Label21.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(362, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 582
        Me.Label10.Text = "Color Code:"
        '
        'txtCartReleaseAddressAS1
        '
        Me.txtCartReleaseAddressAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartReleaseAddressAS1.Location = New System.Drawing.Point(737, 37)
        Me.txtCartReleaseAddressAS1.Name = "txtCartReleaseAddressAS1"
        Me.txtCartReleaseAddressAS1.Size = New System.Drawing.Size(48, 20)
        Me.txtCartReleaseAddressAS1.TabIndex = 594
        Me.txtCartReleaseAddressAS1.Visible = False
        '
        'txtColorCodeAS1
        '
        Me.txtColorCodeAS1.Enabled = False
        Me.txtColorCodeAS1.Location = New System.Drawing.Point(437, 42)
        Me.txtColorCodeAS1.Name = "txtColorCodeAS1"
        Me.txtColorCodeAS1.Size = New System.Drawing.Size(230, 20)
        Me.txtColorCodeAS1.TabIndex = 581
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(362, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 580
        Me.Label9.Text = "Finish Part #:"
        '
        'txtFinishAS1
        '
        Me.txtFinishAS1.Enabled = False
        Me.txtFinishAS1.Location = New System.Drawing.Point(437, 16)
        Me.txtFinishAS1.Name = "txtFinishAS1"
        Me.txtFinishAS1.Size = New System.Drawing.Size(230, 20)
        Me.txtFinishAS1.TabIndex = 579
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 13)
        Me.Label8.TabIndex = 578
        Me.Label8.Text = "Less Finish Part #:"
        '
        'txtLessFinishAS1
        '
        Me.txtLessFinishAS1.Enabled = False
        Me.txtLessFinishAS1.Location = New System.Drawing.Point(110, 68)
        Me.txtLessFinishAS1.Name = "txtLessFinishAS1"
        Me.txtLessFinishAS1.Size = New System.Drawing.Size(230, 20)
        Me.txtLessFinishAS1.TabIndex = 577
        '
        'txtTorqueJobAddress1AS1
        '
        Me.txtTorqueJobAddress1AS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress1AS1.Location = New System.Drawing.Point(870, 16)
        Me.txtTorqueJobAddress1AS1.Name = "txtTorqueJobAddress1AS1"
        Me.txtTorqueJobAddress1AS1.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress1AS1.TabIndex = 589
        Me.txtTorqueJobAddress1AS1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 576
        Me.Label7.Text = "SAP Number:"
        '
        'txtSAPNumberAS1
        '
        Me.txtSAPNumberAS1.Enabled = False
        Me.txtSAPNumberAS1.Location = New System.Drawing.Point(110, 42)
        Me.txtSAPNumberAS1.Name = "txtSAPNumberAS1"
        Me.txtSAPNumberAS1.Size = New System.Drawing.Size(230, 20)
        Me.txtSAPNumberAS1.TabIndex = 575
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(677, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 586
        Me.Label13.Text = "Fault:"
        Me.Label13.Visible = False
        '
        'txtFaultAddressAS1
        '
        Me.txtFaultAddressAS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaultAddressAS1.Location = New System.Drawing.Point(737, 19)
        Me.txtFaultAddressAS1.Name = "txtFaultAddressAS1"
        Me.txtFaultAddressAS1.Size = New System.Drawing.Size(48, 20)
        Me.txtFaultAddressAS1.TabIndex = 585
        Me.txtFaultAddressAS1.Visible = False
        '
        'txtScanBadgeAS1
        '
        Me.txtScanBadgeAS1.Location = New System.Drawing.Point(334, 9)
        Me.txtScanBadgeAS1.Name = "txtScanBadgeAS1"
        Me.txtScanBadgeAS1.Size = New System.Drawing.Size(144, 20)
        Me.txtScanBadgeAS1.TabIndex = 562
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 561
        Me.Label6.Text = "Scan Console:"
        '
        'txtScanBarcodeAS1
        '
        Me.txtScanBarcodeAS1.Location = New System.Drawing.Point(90, 9)
        Me.txtScanBarcodeAS1.Name = "txtScanBarcodeAS1"
        Me.txtScanBarcodeAS1.Size = New System.Drawing.Size(157, 20)
        Me.txtScanBarcodeAS1.TabIndex = 560
        '
        'AssemblyStation2
        '
        Me.AssemblyStation2.Controls.Add(Me.txtTorqueJobOutput3AS2)
        Me.AssemblyStation2.Controls.Add(Me.txtTorqueJobOutput2AS2)
        Me.AssemblyStation2.Controls.Add(Me.txtTorqueJobOutput1AS2)
        Me.AssemblyStation2.Controls.Add(Me.dgPTLLightsTempAS2)
        Me.AssemblyStation2.Controls.Add(Me.txtScanItemAS2)
        Me.AssemblyStation2.Controls.Add(Label19)
        Me.AssemblyStation2.Controls.Add(Me.lblStatusAS2)
        Me.AssemblyStation2.Controls.Add(Me.dgStationPTLInputsAS2)
        Me.AssemblyStation2.Controls.Add(Me.Label25)
        Me.AssemblyStation2.Controls.Add(Me.txtStationIDAS2)
        Me.AssemblyStation2.Controls.Add(Me.btnRejectPartAS2)
        Me.AssemblyStation2.Controls.Add(Me.btnAcceptPartAS2)
        Me.AssemblyStation2.Controls.Add(Me.btnReleaseCarriageAS2)
        Me.AssemblyStation2.Controls.Add(Me.btnFaultResetAS2)
        Me.AssemblyStation2.Controls.Add(Me.GroupBox3)
        Me.AssemblyStation2.Controls.Add(Me.GroupBox4)
        Me.AssemblyStation2.Controls.Add(Me.txtScanBadgeAS2)
        Me.AssemblyStation2.Controls.Add(Label40)
        Me.AssemblyStation2.Controls.Add(Me.Label41)
        Me.AssemblyStation2.Controls.Add(Me.txtScanBarcodeAS2)
        Me.AssemblyStation2.Location = New System.Drawing.Point(4, 22)
        Me.AssemblyStation2.Name = "AssemblyStation2"
        Me.AssemblyStation2.Size = New System.Drawing.Size(1121, 590)
        Me.AssemblyStation2.TabIndex = 2
        Me.AssemblyStation2.Text = "Assembly Station 2"
        Me.AssemblyStation2.UseVisualStyleBackColor = True
        '
        'txtTorqueJobOutput3AS2
        '
        Me.txtTorqueJobOutput3AS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput3AS2.Location = New System.Drawing.Point(674, 502)
        Me.txtTorqueJobOutput3AS2.Name = "txtTorqueJobOutput3AS2"
        Me.txtTorqueJobOutput3AS2.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput3AS2.TabIndex = 624
        Me.txtTorqueJobOutput3AS2.Visible = False
        '
        'txtTorqueJobOutput2AS2
        '
        Me.txtTorqueJobOutput2AS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput2AS2.Location = New System.Drawing.Point(674, 482)
        Me.txtTorqueJobOutput2AS2.Name = "txtTorqueJobOutput2AS2"
        Me.txtTorqueJobOutput2AS2.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput2AS2.TabIndex = 623
        Me.txtTorqueJobOutput2AS2.Visible = False
        '
        'txtTorqueJobOutput1AS2
        '
        Me.txtTorqueJobOutput1AS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput1AS2.Location = New System.Drawing.Point(674, 463)
        Me.txtTorqueJobOutput1AS2.Name = "txtTorqueJobOutput1AS2"
        Me.txtTorqueJobOutput1AS2.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput1AS2.TabIndex = 622
        Me.txtTorqueJobOutput1AS2.Visible = False
        '
        'dgPTLLightsTempAS2
        '
        Me.dgPTLLightsTempAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPTLLightsTempAS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPTLLightsTempAS2.Location = New System.Drawing.Point(521, 463)
        Me.dgPTLLightsTempAS2.Name = "dgPTLLightsTempAS2"
        Me.dgPTLLightsTempAS2.Size = New System.Drawing.Size(122, 48)
        Me.dgPTLLightsTempAS2.TabIndex = 621
        Me.dgPTLLightsTempAS2.Visible = False
        '
        'txtScanItemAS2
        '
        Me.txtScanItemAS2.Location = New System.Drawing.Point(552, 9)
        Me.txtScanItemAS2.Name = "txtScanItemAS2"
        Me.txtScanItemAS2.Size = New System.Drawing.Size(144, 20)
        Me.txtScanItemAS2.TabIndex = 619
        '
        'lblStatusAS2
        '
        Me.lblStatusAS2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusAS2.BackColor = System.Drawing.Color.White
        Me.lblStatusAS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatusAS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusAS2.ForeColor = System.Drawing.Color.White
        Me.lblStatusAS2.Location = New System.Drawing.Point(508, 395)
        Me.lblStatusAS2.Name = "lblStatusAS2"
        Me.lblStatusAS2.Size = New System.Drawing.Size(601, 51)
        Me.lblStatusAS2.TabIndex = 618
        Me.lblStatusAS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatusAS2.Visible = False
        '
        'dgStationPTLInputsAS2
        '
        Me.dgStationPTLInputsAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgStationPTLInputsAS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgStationPTLInputsAS2.Location = New System.Drawing.Point(521, 517)
        Me.dgStationPTLInputsAS2.Name = "dgStationPTLInputsAS2"
        Me.dgStationPTLInputsAS2.Size = New System.Drawing.Size(122, 48)
        Me.dgStationPTLInputsAS2.TabIndex = 617
        Me.dgStationPTLInputsAS2.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(713, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(57, 13)
        Me.Label25.TabIndex = 616
        Me.Label25.Text = "Station ID:"
        '
        'txtStationIDAS2
        '
        Me.txtStationIDAS2.Location = New System.Drawing.Point(793, 9)
        Me.txtStationIDAS2.Name = "txtStationIDAS2"
        Me.txtStationIDAS2.Size = New System.Drawing.Size(88, 20)
        Me.txtStationIDAS2.TabIndex = 615
        Me.txtStationIDAS2.Text = "2"
        '
        'btnRejectPartAS2
        '
        Me.btnRejectPartAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRejectPartAS2.Location = New System.Drawing.Point(839, 539)
        Me.btnRejectPartAS2.Name = "btnRejectPartAS2"
        Me.btnRejectPartAS2.Size = New System.Drawing.Size(132, 42)
        Me.btnRejectPartAS2.TabIndex = 614
        Me.btnRejectPartAS2.Text = "Reject Part"
        Me.btnRejectPartAS2.UseVisualStyleBackColor = True
        '
        'btnAcceptPartAS2
        '
        Me.btnAcceptPartAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptPartAS2.Location = New System.Drawing.Point(839, 491)
        Me.btnAcceptPartAS2.Name = "btnAcceptPartAS2"
        Me.btnAcceptPartAS2.Size = New System.Drawing.Size(132, 42)
        Me.btnAcceptPartAS2.TabIndex = 613
        Me.btnAcceptPartAS2.Text = "Accept Part "
        Me.btnAcceptPartAS2.UseVisualStyleBackColor = True
        '
        'btnReleaseCarriageAS2
        '
        Me.btnReleaseCarriageAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReleaseCarriageAS2.Location = New System.Drawing.Point(977, 539)
        Me.btnReleaseCarriageAS2.Name = "btnReleaseCarriageAS2"
        Me.btnReleaseCarriageAS2.Size = New System.Drawing.Size(132, 42)
        Me.btnReleaseCarriageAS2.TabIndex = 612
        Me.btnReleaseCarriageAS2.Text = "Open Cart Stop"
        Me.btnReleaseCarriageAS2.UseVisualStyleBackColor = True
        '
        'btnFaultResetAS2
        '
        Me.btnFaultResetAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFaultResetAS2.Location = New System.Drawing.Point(977, 491)
        Me.btnFaultResetAS2.Name = "btnFaultResetAS2"
        Me.btnFaultResetAS2.Size = New System.Drawing.Size(132, 42)
        Me.btnFaultResetAS2.TabIndex = 611
        Me.btnFaultResetAS2.Text = "Fault Reset"
        Me.btnFaultResetAS2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.btnResetTotalsAS2)
        Me.GroupBox3.Controls.Add(Me.dgTotalsAS2)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 394)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(491, 187)
        Me.GroupBox3.TabIndex = 610
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Station Data"
        '
        'btnResetTotalsAS2
        '
        Me.btnResetTotalsAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetTotalsAS2.Location = New System.Drawing.Point(432, 19)
        Me.btnResetTotalsAS2.Name = "btnResetTotalsAS2"
        Me.btnResetTotalsAS2.Size = New System.Drawing.Size(59, 51)
        Me.btnResetTotalsAS2.TabIndex = 1
        Me.btnResetTotalsAS2.Text = "Reset Totals"
        Me.btnResetTotalsAS2.UseVisualStyleBackColor = True
        '
        'dgTotalsAS2
        '
        Me.dgTotalsAS2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTotalsAS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTotalsAS2.Location = New System.Drawing.Point(6, 19)
        Me.dgTotalsAS2.Name = "dgTotalsAS2"
        Me.dgTotalsAS2.Size = New System.Drawing.Size(420, 162)
        Me.dgTotalsAS2.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.txtTorqueJobPassAddressAS2)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.txtTorqueJobStartAddressAS2)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.txtTorqueJobAddress3AS2)
        Me.GroupBox4.Controls.Add(Me.txtProductionIDAS2)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.dgAS2)
        Me.GroupBox4.Controls.Add(Me.txtCartClearAddressAS2)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.txtTorqueJobAddress2AS2)
        Me.GroupBox4.Controls.Add(Me.txtColorAS2)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.txtCartReleaseAddressAS2)
        Me.GroupBox4.Controls.Add(Me.txtColorCodeAS2)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.txtFinishAS2)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.txtLessFinishAS2)
        Me.GroupBox4.Controls.Add(Me.txtTorqueJobAddress1AS2)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.txtSAPNumberAS2)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.txtFaultAddressAS2)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 41)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1109, 343)
        Me.GroupBox4.TabIndex = 609
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Current Part"
        '
        'txtTorqueJobPassAddressAS2
        '
        Me.txtTorqueJobPassAddressAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobPassAddressAS2.Location = New System.Drawing.Point(1034, 39)
        Me.txtTorqueJobPassAddressAS2.Name = "txtTorqueJobPassAddressAS2"
        Me.txtTorqueJobPassAddressAS2.Size = New System.Drawing.Size(57, 20)
        Me.txtTorqueJobPassAddressAS2.TabIndex = 606
        Me.txtTorqueJobPassAddressAS2.Visible = False
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(939, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 13)
        Me.Label26.TabIndex = 605
        Me.Label26.Text = "Torque Job Pass:"
        Me.Label26.Visible = False
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(939, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(89, 13)
        Me.Label27.TabIndex = 604
        Me.Label27.Text = "Torque Job Start:"
        Me.Label27.Visible = False
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(791, 62)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(73, 13)
        Me.Label28.TabIndex = 603
        Me.Label28.Text = "Torque Job 3:"
        Me.Label28.Visible = False
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(791, 42)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 13)
        Me.Label29.TabIndex = 602
        Me.Label29.Text = "Torque Job 2:"
        Me.Label29.Visible = False
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(791, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 13)
        Me.Label30.TabIndex = 601
        Me.Label30.Text = "Torque Job 1:"
        Me.Label30.Visible = False
        '
        'txtTorqueJobStartAddressAS2
        '
        Me.txtTorqueJobStartAddressAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobStartAddressAS2.Location = New System.Drawing.Point(1034, 19)
        Me.txtTorqueJobStartAddressAS2.Name = "txtTorqueJobStartAddressAS2"
        Me.txtTorqueJobStartAddressAS2.Size = New System.Drawing.Size(57, 20)
        Me.txtTorqueJobStartAddressAS2.TabIndex = 600
        Me.txtTorqueJobStartAddressAS2.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(43, 13)
        Me.Label31.TabIndex = 587
        Me.Label31.Text = "Part ID:"
        '
        'txtTorqueJobAddress3AS2
        '
        Me.txtTorqueJobAddress3AS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress3AS2.Location = New System.Drawing.Point(870, 59)
        Me.txtTorqueJobAddress3AS2.Name = "txtTorqueJobAddress3AS2"
        Me.txtTorqueJobAddress3AS2.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress3AS2.TabIndex = 599
        Me.txtTorqueJobAddress3AS2.Visible = False
        '
        'txtProductionIDAS2
        '
        Me.txtProductionIDAS2.Enabled = False
        Me.txtProductionIDAS2.Location = New System.Drawing.Point(110, 16)
        Me.txtProductionIDAS2.Name = "txtProductionIDAS2"
        Me.txtProductionIDAS2.Size = New System.Drawing.Size(230, 20)
        Me.txtProductionIDAS2.TabIndex = 586
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(677, 62)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 13)
        Me.Label32.TabIndex = 598
        Me.Label32.Text = "Cart Clear:"
        Me.Label32.Visible = False
        '
        'dgAS2
        '
        Me.dgAS2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgAS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAS2.Location = New System.Drawing.Point(9, 97)
        Me.dgAS2.Name = "dgAS2"
        Me.dgAS2.Size = New System.Drawing.Size(1094, 240)
        Me.dgAS2.TabIndex = 585
        '
        'txtCartClearAddressAS2
        '
        Me.txtCartClearAddressAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartClearAddressAS2.Location = New System.Drawing.Point(737, 59)
        Me.txtCartClearAddressAS2.Name = "txtCartClearAddressAS2"
        Me.txtCartClearAddressAS2.Size = New System.Drawing.Size(48, 20)
        Me.txtCartClearAddressAS2.TabIndex = 597
        Me.txtCartClearAddressAS2.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(362, 71)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(34, 13)
        Me.Label33.TabIndex = 584
        Me.Label33.Text = "Color:"
        '
        'txtTorqueJobAddress2AS2
        '
        Me.txtTorqueJobAddress2AS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress2AS2.Location = New System.Drawing.Point(870, 35)
        Me.txtTorqueJobAddress2AS2.Name = "txtTorqueJobAddress2AS2"
        Me.txtTorqueJobAddress2AS2.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress2AS2.TabIndex = 596
        Me.txtTorqueJobAddress2AS2.Visible = False
        '
        'txtColorAS2
        '
        Me.txtColorAS2.Enabled = False
        Me.txtColorAS2.Location = New System.Drawing.Point(437, 68)
        Me.txtColorAS2.Name = "txtColorAS2"
        Me.txtColorAS2.Size = New System.Drawing.Size(230, 20)
        Me.txtColorAS2.TabIndex = 583
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(677, 40)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(54, 13)
        Me.Label34.TabIndex = 595
        Me.Label34.Text = "Cart Stop:"
        Me.Label34.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(362, 45)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(62, 13)
        Me.Label35.TabIndex = 582
        Me.Label35.Text = "Color Code:"
        '
        'txtCartReleaseAddressAS2
        '
        Me.txtCartReleaseAddressAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartReleaseAddressAS2.Location = New System.Drawing.Point(737, 37)
        Me.txtCartReleaseAddressAS2.Name = "txtCartReleaseAddressAS2"
        Me.txtCartReleaseAddressAS2.Size = New System.Drawing.Size(48, 20)
        Me.txtCartReleaseAddressAS2.TabIndex = 594
        Me.txtCartReleaseAddressAS2.Visible = False
        '
        'txtColorCodeAS2
        '
        Me.txtColorCodeAS2.Enabled = False
        Me.txtColorCodeAS2.Location = New System.Drawing.Point(437, 42)
        Me.txtColorCodeAS2.Name = "txtColorCodeAS2"
        Me.txtColorCodeAS2.Size = New System.Drawing.Size(230, 20)
        Me.txtColorCodeAS2.TabIndex = 581
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(362, 19)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(69, 13)
        Me.Label36.TabIndex = 580
        Me.Label36.Text = "Finish Part #:"
        '
        'txtFinishAS2
        '
        Me.txtFinishAS2.Enabled = False
        Me.txtFinishAS2.Location = New System.Drawing.Point(437, 16)
        Me.txtFinishAS2.Name = "txtFinishAS2"
        Me.txtFinishAS2.Size = New System.Drawing.Size(230, 20)
        Me.txtFinishAS2.TabIndex = 579
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(10, 71)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(94, 13)
        Me.Label37.TabIndex = 578
        Me.Label37.Text = "Less Finish Part #:"
        '
        'txtLessFinishAS2
        '
        Me.txtLessFinishAS2.Enabled = False
        Me.txtLessFinishAS2.Location = New System.Drawing.Point(110, 68)
        Me.txtLessFinishAS2.Name = "txtLessFinishAS2"
        Me.txtLessFinishAS2.Size = New System.Drawing.Size(230, 20)
        Me.txtLessFinishAS2.TabIndex = 577
        '
        'txtTorqueJobAddress1AS2
        '
        Me.txtTorqueJobAddress1AS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress1AS2.Location = New System.Drawing.Point(870, 16)
        Me.txtTorqueJobAddress1AS2.Name = "txtTorqueJobAddress1AS2"
        Me.txtTorqueJobAddress1AS2.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress1AS2.TabIndex = 589
        Me.txtTorqueJobAddress1AS2.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(10, 45)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(71, 13)
        Me.Label38.TabIndex = 576
        Me.Label38.Text = "SAP Number:"
        '
        'txtSAPNumberAS2
        '
        Me.txtSAPNumberAS2.Enabled = False
        Me.txtSAPNumberAS2.Location = New System.Drawing.Point(110, 42)
        Me.txtSAPNumberAS2.Name = "txtSAPNumberAS2"
        Me.txtSAPNumberAS2.Size = New System.Drawing.Size(230, 20)
        Me.txtSAPNumberAS2.TabIndex = 575
        '
        'Label39
        '
        Me.Label39.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(677, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(33, 13)
        Me.Label39.TabIndex = 586
        Me.Label39.Text = "Fault:"
        Me.Label39.Visible = False
        '
        'txtFaultAddressAS2
        '
        Me.txtFaultAddressAS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaultAddressAS2.Location = New System.Drawing.Point(737, 19)
        Me.txtFaultAddressAS2.Name = "txtFaultAddressAS2"
        Me.txtFaultAddressAS2.Size = New System.Drawing.Size(48, 20)
        Me.txtFaultAddressAS2.TabIndex = 585
        Me.txtFaultAddressAS2.Visible = False
        '
        'txtScanBadgeAS2
        '
        Me.txtScanBadgeAS2.Location = New System.Drawing.Point(334, 9)
        Me.txtScanBadgeAS2.Name = "txtScanBadgeAS2"
        Me.txtScanBadgeAS2.Size = New System.Drawing.Size(144, 20)
        Me.txtScanBadgeAS2.TabIndex = 607
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 12)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(76, 13)
        Me.Label41.TabIndex = 606
        Me.Label41.Text = "Scan Console:"
        '
        'txtScanBarcodeAS2
        '
        Me.txtScanBarcodeAS2.Location = New System.Drawing.Point(90, 9)
        Me.txtScanBarcodeAS2.Name = "txtScanBarcodeAS2"
        Me.txtScanBarcodeAS2.Size = New System.Drawing.Size(157, 20)
        Me.txtScanBarcodeAS2.TabIndex = 605
        '
        'AssemblyStation3
        '
        Me.AssemblyStation3.Controls.Add(Me.txtTorqueJobOutput3AS3)
        Me.AssemblyStation3.Controls.Add(Me.txtTorqueJobOutput2AS3)
        Me.AssemblyStation3.Controls.Add(Me.txtTorqueJobOutput1AS3)
        Me.AssemblyStation3.Controls.Add(Me.dgPTLLightsTempAS3)
        Me.AssemblyStation3.Controls.Add(Me.txtScanItemAS3)
        Me.AssemblyStation3.Controls.Add(Label42)
        Me.AssemblyStation3.Controls.Add(Me.lblStatusAS3)
        Me.AssemblyStation3.Controls.Add(Me.dgStationPTLInputsAS3)
        Me.AssemblyStation3.Controls.Add(Me.Label44)
        Me.AssemblyStation3.Controls.Add(Me.txtStationIDAS3)
        Me.AssemblyStation3.Controls.Add(Me.btnRejectPartAS3)
        Me.AssemblyStation3.Controls.Add(Me.btnAcceptPartAS3)
        Me.AssemblyStation3.Controls.Add(Me.btnReleaseCarriageAS3)
        Me.AssemblyStation3.Controls.Add(Me.btnFaultResetAS3)
        Me.AssemblyStation3.Controls.Add(Me.GroupBox5)
        Me.AssemblyStation3.Controls.Add(Me.GroupBox6)
        Me.AssemblyStation3.Controls.Add(Me.txtScanBadgeAS3)
        Me.AssemblyStation3.Controls.Add(Label59)
        Me.AssemblyStation3.Controls.Add(Me.Label60)
        Me.AssemblyStation3.Controls.Add(Me.txtScanBarcodeAS3)
        Me.AssemblyStation3.Location = New System.Drawing.Point(4, 22)
        Me.AssemblyStation3.Name = "AssemblyStation3"
        Me.AssemblyStation3.Size = New System.Drawing.Size(1121, 590)
        Me.AssemblyStation3.TabIndex = 3
        Me.AssemblyStation3.Text = "Assembly Station 3"
        Me.AssemblyStation3.UseVisualStyleBackColor = True
        '
        'txtTorqueJobOutput3AS3
        '
        Me.txtTorqueJobOutput3AS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput3AS3.Location = New System.Drawing.Point(674, 502)
        Me.txtTorqueJobOutput3AS3.Name = "txtTorqueJobOutput3AS3"
        Me.txtTorqueJobOutput3AS3.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput3AS3.TabIndex = 624
        Me.txtTorqueJobOutput3AS3.Visible = False
        '
        'txtTorqueJobOutput2AS3
        '
        Me.txtTorqueJobOutput2AS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput2AS3.Location = New System.Drawing.Point(674, 482)
        Me.txtTorqueJobOutput2AS3.Name = "txtTorqueJobOutput2AS3"
        Me.txtTorqueJobOutput2AS3.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput2AS3.TabIndex = 623
        Me.txtTorqueJobOutput2AS3.Visible = False
        '
        'txtTorqueJobOutput1AS3
        '
        Me.txtTorqueJobOutput1AS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput1AS3.Location = New System.Drawing.Point(674, 463)
        Me.txtTorqueJobOutput1AS3.Name = "txtTorqueJobOutput1AS3"
        Me.txtTorqueJobOutput1AS3.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput1AS3.TabIndex = 622
        Me.txtTorqueJobOutput1AS3.Visible = False
        '
        'dgPTLLightsTempAS3
        '
        Me.dgPTLLightsTempAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPTLLightsTempAS3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPTLLightsTempAS3.Location = New System.Drawing.Point(521, 463)
        Me.dgPTLLightsTempAS3.Name = "dgPTLLightsTempAS3"
        Me.dgPTLLightsTempAS3.Size = New System.Drawing.Size(122, 48)
        Me.dgPTLLightsTempAS3.TabIndex = 621
        Me.dgPTLLightsTempAS3.Visible = False
        '
        'txtScanItemAS3
        '
        Me.txtScanItemAS3.Location = New System.Drawing.Point(552, 9)
        Me.txtScanItemAS3.Name = "txtScanItemAS3"
        Me.txtScanItemAS3.Size = New System.Drawing.Size(144, 20)
        Me.txtScanItemAS3.TabIndex = 619
        '
        'lblStatusAS3
        '
        Me.lblStatusAS3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusAS3.BackColor = System.Drawing.Color.White
        Me.lblStatusAS3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatusAS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusAS3.ForeColor = System.Drawing.Color.White
        Me.lblStatusAS3.Location = New System.Drawing.Point(508, 395)
        Me.lblStatusAS3.Name = "lblStatusAS3"
        Me.lblStatusAS3.Size = New System.Drawing.Size(601, 51)
        Me.lblStatusAS3.TabIndex = 618
        Me.lblStatusAS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatusAS3.Visible = False
        '
        'dgStationPTLInputsAS3
        '
        Me.dgStationPTLInputsAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgStationPTLInputsAS3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgStationPTLInputsAS3.Location = New System.Drawing.Point(521, 517)
        Me.dgStationPTLInputsAS3.Name = "dgStationPTLInputsAS3"
        Me.dgStationPTLInputsAS3.Size = New System.Drawing.Size(122, 48)
        Me.dgStationPTLInputsAS3.TabIndex = 617
        Me.dgStationPTLInputsAS3.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(713, 12)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(57, 13)
        Me.Label44.TabIndex = 616
        Me.Label44.Text = "Station ID:"
        '
        'txtStationIDAS3
        '
        Me.txtStationIDAS3.Location = New System.Drawing.Point(793, 9)
        Me.txtStationIDAS3.Name = "txtStationIDAS3"
        Me.txtStationIDAS3.Size = New System.Drawing.Size(88, 20)
        Me.txtStationIDAS3.TabIndex = 615
        Me.txtStationIDAS3.Text = "3"
        '
        'btnRejectPartAS3
        '
        Me.btnRejectPartAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRejectPartAS3.Location = New System.Drawing.Point(839, 539)
        Me.btnRejectPartAS3.Name = "btnRejectPartAS3"
        Me.btnRejectPartAS3.Size = New System.Drawing.Size(132, 42)
        Me.btnRejectPartAS3.TabIndex = 614
        Me.btnRejectPartAS3.Text = "Reject Part"
        Me.btnRejectPartAS3.UseVisualStyleBackColor = True
        '
        'btnAcceptPartAS3
        '
        Me.btnAcceptPartAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptPartAS3.Location = New System.Drawing.Point(839, 491)
        Me.btnAcceptPartAS3.Name = "btnAcceptPartAS3"
        Me.btnAcceptPartAS3.Size = New System.Drawing.Size(132, 42)
        Me.btnAcceptPartAS3.TabIndex = 613
        Me.btnAcceptPartAS3.Text = "Accept Part "
        Me.btnAcceptPartAS3.UseVisualStyleBackColor = True
        '
        'btnReleaseCarriageAS3
        '
        Me.btnReleaseCarriageAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReleaseCarriageAS3.Location = New System.Drawing.Point(977, 539)
        Me.btnReleaseCarriageAS3.Name = "btnReleaseCarriageAS3"
        Me.btnReleaseCarriageAS3.Size = New System.Drawing.Size(132, 42)
        Me.btnReleaseCarriageAS3.TabIndex = 612
        Me.btnReleaseCarriageAS3.Text = "Open Cart Stop"
        Me.btnReleaseCarriageAS3.UseVisualStyleBackColor = True
        '
        'btnFaultResetAS3
        '
        Me.btnFaultResetAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFaultResetAS3.Location = New System.Drawing.Point(977, 491)
        Me.btnFaultResetAS3.Name = "btnFaultResetAS3"
        Me.btnFaultResetAS3.Size = New System.Drawing.Size(132, 42)
        Me.btnFaultResetAS3.TabIndex = 611
        Me.btnFaultResetAS3.Text = "Fault Reset"
        Me.btnFaultResetAS3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.btnResetTotalsAS3)
        Me.GroupBox5.Controls.Add(Me.dgTotalsAS3)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 394)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(491, 187)
        Me.GroupBox5.TabIndex = 610
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Station Data"
        '
        'btnResetTotalsAS3
        '
        Me.btnResetTotalsAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetTotalsAS3.Location = New System.Drawing.Point(432, 19)
        Me.btnResetTotalsAS3.Name = "btnResetTotalsAS3"
        Me.btnResetTotalsAS3.Size = New System.Drawing.Size(59, 51)
        Me.btnResetTotalsAS3.TabIndex = 1
        Me.btnResetTotalsAS3.Text = "Reset Totals"
        Me.btnResetTotalsAS3.UseVisualStyleBackColor = True
        '
        'dgTotalsAS3
        '
        Me.dgTotalsAS3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTotalsAS3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTotalsAS3.Location = New System.Drawing.Point(6, 19)
        Me.dgTotalsAS3.Name = "dgTotalsAS3"
        Me.dgTotalsAS3.Size = New System.Drawing.Size(420, 162)
        Me.dgTotalsAS3.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.txtTorqueJobPassAddressAS3)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.txtTorqueJobStartAddressAS3)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.txtTorqueJobAddress3AS3)
        Me.GroupBox6.Controls.Add(Me.txtProductionIDAS3)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.dgAS3)
        Me.GroupBox6.Controls.Add(Me.txtCartClearAddressAS3)
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.txtTorqueJobAddress2AS3)
        Me.GroupBox6.Controls.Add(Me.txtColorAS3)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.txtCartReleaseAddressAS3)
        Me.GroupBox6.Controls.Add(Me.txtColorCodeAS3)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Controls.Add(Me.txtFinishAS3)
        Me.GroupBox6.Controls.Add(Me.Label56)
        Me.GroupBox6.Controls.Add(Me.txtLessFinishAS3)
        Me.GroupBox6.Controls.Add(Me.txtTorqueJobAddress1AS3)
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.GroupBox6.Controls.Add(Me.txtSAPNumberAS3)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.txtFaultAddressAS3)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 41)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1109, 343)
        Me.GroupBox6.TabIndex = 609
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Current Part"
        '
        'txtTorqueJobPassAddressAS3
        '
        Me.txtTorqueJobPassAddressAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobPassAddressAS3.Location = New System.Drawing.Point(1034, 39)
        Me.txtTorqueJobPassAddressAS3.Name = "txtTorqueJobPassAddressAS3"
        Me.txtTorqueJobPassAddressAS3.Size = New System.Drawing.Size(57, 20)
        Me.txtTorqueJobPassAddressAS3.TabIndex = 606
        Me.txtTorqueJobPassAddressAS3.Visible = False
        '
        'Label45
        '
        Me.Label45.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(939, 40)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(90, 13)
        Me.Label45.TabIndex = 605
        Me.Label45.Text = "Torque Job Pass:"
        Me.Label45.Visible = False
        '
        'Label46
        '
        Me.Label46.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(939, 22)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(89, 13)
        Me.Label46.TabIndex = 604
        Me.Label46.Text = "Torque Job Start:"
        Me.Label46.Visible = False
        '
        'Label47
        '
        Me.Label47.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(791, 62)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(73, 13)
        Me.Label47.TabIndex = 603
        Me.Label47.Text = "Torque Job 3:"
        Me.Label47.Visible = False
        '
        'Label48
        '
        Me.Label48.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(791, 42)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(73, 13)
        Me.Label48.TabIndex = 602
        Me.Label48.Text = "Torque Job 2:"
        Me.Label48.Visible = False
        '
        'Label49
        '
        Me.Label49.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(791, 22)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(73, 13)
        Me.Label49.TabIndex = 601
        Me.Label49.Text = "Torque Job 1:"
        Me.Label49.Visible = False
        '
        'txtTorqueJobStartAddressAS3
        '
        Me.txtTorqueJobStartAddressAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobStartAddressAS3.Location = New System.Drawing.Point(1034, 19)
        Me.txtTorqueJobStartAddressAS3.Name = "txtTorqueJobStartAddressAS3"
        Me.txtTorqueJobStartAddressAS3.Size = New System.Drawing.Size(57, 20)
        Me.txtTorqueJobStartAddressAS3.TabIndex = 600
        Me.txtTorqueJobStartAddressAS3.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(10, 19)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(43, 13)
        Me.Label50.TabIndex = 587
        Me.Label50.Text = "Part ID:"
        '
        'txtTorqueJobAddress3AS3
        '
        Me.txtTorqueJobAddress3AS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress3AS3.Location = New System.Drawing.Point(870, 59)
        Me.txtTorqueJobAddress3AS3.Name = "txtTorqueJobAddress3AS3"
        Me.txtTorqueJobAddress3AS3.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress3AS3.TabIndex = 599
        Me.txtTorqueJobAddress3AS3.Visible = False
        '
        'txtProductionIDAS3
        '
        Me.txtProductionIDAS3.Enabled = False
        Me.txtProductionIDAS3.Location = New System.Drawing.Point(110, 16)
        Me.txtProductionIDAS3.Name = "txtProductionIDAS3"
        Me.txtProductionIDAS3.Size = New System.Drawing.Size(230, 20)
        Me.txtProductionIDAS3.TabIndex = 586
        '
        'Label51
        '
        Me.Label51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(677, 62)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(56, 13)
        Me.Label51.TabIndex = 598
        Me.Label51.Text = "Cart Clear:"
        Me.Label51.Visible = False
        '
        'dgAS3
        '
        Me.dgAS3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgAS3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAS3.Location = New System.Drawing.Point(9, 97)
        Me.dgAS3.Name = "dgAS3"
        Me.dgAS3.Size = New System.Drawing.Size(1094, 240)
        Me.dgAS3.TabIndex = 585
        '
        'txtCartClearAddressAS3
        '
        Me.txtCartClearAddressAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartClearAddressAS3.Location = New System.Drawing.Point(737, 64)
        Me.txtCartClearAddressAS3.Name = "txtCartClearAddressAS3"
        Me.txtCartClearAddressAS3.Size = New System.Drawing.Size(48, 20)
        Me.txtCartClearAddressAS3.TabIndex = 597
        Me.txtCartClearAddressAS3.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(362, 71)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(34, 13)
        Me.Label52.TabIndex = 584
        Me.Label52.Text = "Color:"
        '
        'txtTorqueJobAddress2AS3
        '
        Me.txtTorqueJobAddress2AS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress2AS3.Location = New System.Drawing.Point(870, 35)
        Me.txtTorqueJobAddress2AS3.Name = "txtTorqueJobAddress2AS3"
        Me.txtTorqueJobAddress2AS3.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress2AS3.TabIndex = 596
        Me.txtTorqueJobAddress2AS3.Visible = False
        '
        'txtColorAS3
        '
        Me.txtColorAS3.Enabled = False
        Me.txtColorAS3.Location = New System.Drawing.Point(437, 68)
        Me.txtColorAS3.Name = "txtColorAS3"
        Me.txtColorAS3.Size = New System.Drawing.Size(230, 20)
        Me.txtColorAS3.TabIndex = 583
        '
        'Label53
        '
        Me.Label53.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(677, 40)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(54, 13)
        Me.Label53.TabIndex = 595
        Me.Label53.Text = "Cart Stop:"
        Me.Label53.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(362, 45)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(62, 13)
        Me.Label54.TabIndex = 582
        Me.Label54.Text = "Color Code:"
        '
        'txtCartReleaseAddressAS3
        '
        Me.txtCartReleaseAddressAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartReleaseAddressAS3.Location = New System.Drawing.Point(737, 37)
        Me.txtCartReleaseAddressAS3.Name = "txtCartReleaseAddressAS3"
        Me.txtCartReleaseAddressAS3.Size = New System.Drawing.Size(48, 20)
        Me.txtCartReleaseAddressAS3.TabIndex = 594
        Me.txtCartReleaseAddressAS3.Visible = False
        '
        'txtColorCodeAS3
        '
        Me.txtColorCodeAS3.Enabled = False
        Me.txtColorCodeAS3.Location = New System.Drawing.Point(437, 42)
        Me.txtColorCodeAS3.Name = "txtColorCodeAS3"
        Me.txtColorCodeAS3.Size = New System.Drawing.Size(230, 20)
        Me.txtColorCodeAS3.TabIndex = 581
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(362, 19)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(69, 13)
        Me.Label55.TabIndex = 580
        Me.Label55.Text = "Finish Part #:"
        '
        'txtFinishAS3
        '
        Me.txtFinishAS3.Enabled = False
        Me.txtFinishAS3.Location = New System.Drawing.Point(437, 16)
        Me.txtFinishAS3.Name = "txtFinishAS3"
        Me.txtFinishAS3.Size = New System.Drawing.Size(230, 20)
        Me.txtFinishAS3.TabIndex = 579
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(10, 71)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(94, 13)
        Me.Label56.TabIndex = 578
        Me.Label56.Text = "Less Finish Part #:"
        '
        'txtLessFinishAS3
        '
        Me.txtLessFinishAS3.Enabled = False
        Me.txtLessFinishAS3.Location = New System.Drawing.Point(110, 68)
        Me.txtLessFinishAS3.Name = "txtLessFinishAS3"
        Me.txtLessFinishAS3.Size = New System.Drawing.Size(230, 20)
        Me.txtLessFinishAS3.TabIndex = 577
        '
        'txtTorqueJobAddress1AS3
        '
        Me.txtTorqueJobAddress1AS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress1AS3.Location = New System.Drawing.Point(870, 16)
        Me.txtTorqueJobAddress1AS3.Name = "txtTorqueJobAddress1AS3"
        Me.txtTorqueJobAddress1AS3.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress1AS3.TabIndex = 589
        Me.txtTorqueJobAddress1AS3.Visible = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(10, 45)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(71, 13)
        Me.Label57.TabIndex = 576
        Me.Label57.Text = "SAP Number:"
        '
        'txtSAPNumberAS3
        '
        Me.txtSAPNumberAS3.Enabled = False
        Me.txtSAPNumberAS3.Location = New System.Drawing.Point(110, 42)
        Me.txtSAPNumberAS3.Name = "txtSAPNumberAS3"
        Me.txtSAPNumberAS3.Size = New System.Drawing.Size(230, 20)
        Me.txtSAPNumberAS3.TabIndex = 575
        '
        'Label58
        '
        Me.Label58.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(677, 22)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 13)
        Me.Label58.TabIndex = 586
        Me.Label58.Text = "Fault:"
        Me.Label58.Visible = False
        '
        'txtFaultAddressAS3
        '
        Me.txtFaultAddressAS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaultAddressAS3.Location = New System.Drawing.Point(737, 19)
        Me.txtFaultAddressAS3.Name = "txtFaultAddressAS3"
        Me.txtFaultAddressAS3.Size = New System.Drawing.Size(48, 20)
        Me.txtFaultAddressAS3.TabIndex = 585
        Me.txtFaultAddressAS3.Visible = False
        '
        'txtScanBadgeAS3
        '
        Me.txtScanBadgeAS3.Location = New System.Drawing.Point(334, 9)
        Me.txtScanBadgeAS3.Name = "txtScanBadgeAS3"
        Me.txtScanBadgeAS3.Size = New System.Drawing.Size(144, 20)
        Me.txtScanBadgeAS3.TabIndex = 607
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(8, 12)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(76, 13)
        Me.Label60.TabIndex = 606
        Me.Label60.Text = "Scan Console:"
        '
        'txtScanBarcodeAS3
        '
        Me.txtScanBarcodeAS3.Location = New System.Drawing.Point(90, 9)
        Me.txtScanBarcodeAS3.Name = "txtScanBarcodeAS3"
        Me.txtScanBarcodeAS3.Size = New System.Drawing.Size(157, 20)
        Me.txtScanBarcodeAS3.TabIndex = 605
        '
        'AssemblyStation4
        '
        Me.AssemblyStation4.Controls.Add(Me.txtTorqueJobOutput3AS4)
        Me.AssemblyStation4.Controls.Add(Me.txtTorqueJobOutput2AS4)
        Me.AssemblyStation4.Controls.Add(Me.txtTorqueJobOutput1AS4)
        Me.AssemblyStation4.Controls.Add(Me.dgPTLLightsTempAS4)
        Me.AssemblyStation4.Controls.Add(Me.txtScanItemAS4)
        Me.AssemblyStation4.Controls.Add(Label61)
        Me.AssemblyStation4.Controls.Add(Me.lblStatusAS4)
        Me.AssemblyStation4.Controls.Add(Me.dgStationPTLInputsAS4)
        Me.AssemblyStation4.Controls.Add(Me.Label63)
        Me.AssemblyStation4.Controls.Add(Me.txtStationIDAS4)
        Me.AssemblyStation4.Controls.Add(Me.btnRejectPartAS4)
        Me.AssemblyStation4.Controls.Add(Me.btnAcceptPartAS4)
        Me.AssemblyStation4.Controls.Add(Me.btnReleaseCarriageAS4)
        Me.AssemblyStation4.Controls.Add(Me.btnFaultResetAS4)
        Me.AssemblyStation4.Controls.Add(Me.GroupBox7)
        Me.AssemblyStation4.Controls.Add(Me.GroupBox8)
        Me.AssemblyStation4.Controls.Add(Me.txtScanBadgeAS4)
        Me.AssemblyStation4.Controls.Add(Label78)
        Me.AssemblyStation4.Controls.Add(Me.Label79)
        Me.AssemblyStation4.Controls.Add(Me.txtScanBarcodeAS4)
        Me.AssemblyStation4.Location = New System.Drawing.Point(4, 22)
        Me.AssemblyStation4.Name = "AssemblyStation4"
        Me.AssemblyStation4.Size = New System.Drawing.Size(1121, 590)
        Me.AssemblyStation4.TabIndex = 4
        Me.AssemblyStation4.Text = "Assembly Station 4"
        Me.AssemblyStation4.UseVisualStyleBackColor = True
        '
        'txtTorqueJobOutput3AS4
        '
        Me.txtTorqueJobOutput3AS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput3AS4.Location = New System.Drawing.Point(674, 502)
        Me.txtTorqueJobOutput3AS4.Name = "txtTorqueJobOutput3AS4"
        Me.txtTorqueJobOutput3AS4.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput3AS4.TabIndex = 624
        Me.txtTorqueJobOutput3AS4.Visible = False
        '
        'txtTorqueJobOutput2AS4
        '
        Me.txtTorqueJobOutput2AS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput2AS4.Location = New System.Drawing.Point(674, 482)
        Me.txtTorqueJobOutput2AS4.Name = "txtTorqueJobOutput2AS4"
        Me.txtTorqueJobOutput2AS4.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput2AS4.TabIndex = 623
        Me.txtTorqueJobOutput2AS4.Visible = False
        '
        'txtTorqueJobOutput1AS4
        '
        Me.txtTorqueJobOutput1AS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobOutput1AS4.Location = New System.Drawing.Point(674, 463)
        Me.txtTorqueJobOutput1AS4.Name = "txtTorqueJobOutput1AS4"
        Me.txtTorqueJobOutput1AS4.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobOutput1AS4.TabIndex = 622
        Me.txtTorqueJobOutput1AS4.Visible = False
        '
        'dgPTLLightsTempAS4
        '
        Me.dgPTLLightsTempAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPTLLightsTempAS4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPTLLightsTempAS4.Location = New System.Drawing.Point(521, 463)
        Me.dgPTLLightsTempAS4.Name = "dgPTLLightsTempAS4"
        Me.dgPTLLightsTempAS4.Size = New System.Drawing.Size(122, 48)
        Me.dgPTLLightsTempAS4.TabIndex = 621
        Me.dgPTLLightsTempAS4.Visible = False
        '
        'txtScanItemAS4
        '
        Me.txtScanItemAS4.Location = New System.Drawing.Point(552, 9)
        Me.txtScanItemAS4.Name = "txtScanItemAS4"
        Me.txtScanItemAS4.Size = New System.Drawing.Size(144, 20)
        Me.txtScanItemAS4.TabIndex = 619
        '
        'lblStatusAS4
        '
        Me.lblStatusAS4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusAS4.BackColor = System.Drawing.Color.White
        Me.lblStatusAS4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatusAS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusAS4.ForeColor = System.Drawing.Color.White
        Me.lblStatusAS4.Location = New System.Drawing.Point(508, 395)
        Me.lblStatusAS4.Name = "lblStatusAS4"
        Me.lblStatusAS4.Size = New System.Drawing.Size(601, 51)
        Me.lblStatusAS4.TabIndex = 618
        Me.lblStatusAS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatusAS4.Visible = False
        '
        'dgStationPTLInputsAS4
        '
        Me.dgStationPTLInputsAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgStationPTLInputsAS4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgStationPTLInputsAS4.Location = New System.Drawing.Point(521, 517)
        Me.dgStationPTLInputsAS4.Name = "dgStationPTLInputsAS4"
        Me.dgStationPTLInputsAS4.Size = New System.Drawing.Size(122, 48)
        Me.dgStationPTLInputsAS4.TabIndex = 617
        Me.dgStationPTLInputsAS4.Visible = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(713, 12)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(57, 13)
        Me.Label63.TabIndex = 616
        Me.Label63.Text = "Station ID:"
        '
        'txtStationIDAS4
        '
        Me.txtStationIDAS4.Location = New System.Drawing.Point(793, 9)
        Me.txtStationIDAS4.Name = "txtStationIDAS4"
        Me.txtStationIDAS4.Size = New System.Drawing.Size(88, 20)
        Me.txtStationIDAS4.TabIndex = 615
        Me.txtStationIDAS4.Text = "4"
        '
        'btnRejectPartAS4
        '
        Me.btnRejectPartAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRejectPartAS4.Location = New System.Drawing.Point(839, 539)
        Me.btnRejectPartAS4.Name = "btnRejectPartAS4"
        Me.btnRejectPartAS4.Size = New System.Drawing.Size(132, 42)
        Me.btnRejectPartAS4.TabIndex = 614
        Me.btnRejectPartAS4.Text = "Reject Part"
        Me.btnRejectPartAS4.UseVisualStyleBackColor = True
        '
        'btnAcceptPartAS4
        '
        Me.btnAcceptPartAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptPartAS4.Location = New System.Drawing.Point(839, 491)
        Me.btnAcceptPartAS4.Name = "btnAcceptPartAS4"
        Me.btnAcceptPartAS4.Size = New System.Drawing.Size(132, 42)
        Me.btnAcceptPartAS4.TabIndex = 613
        Me.btnAcceptPartAS4.Text = "Accept Part "
        Me.btnAcceptPartAS4.UseVisualStyleBackColor = True
        '
        'btnReleaseCarriageAS4
        '
        Me.btnReleaseCarriageAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReleaseCarriageAS4.Location = New System.Drawing.Point(977, 539)
        Me.btnReleaseCarriageAS4.Name = "btnReleaseCarriageAS4"
        Me.btnReleaseCarriageAS4.Size = New System.Drawing.Size(132, 42)
        Me.btnReleaseCarriageAS4.TabIndex = 612
        Me.btnReleaseCarriageAS4.Text = "Open Cart Stop"
        Me.btnReleaseCarriageAS4.UseVisualStyleBackColor = True
        '
        'btnFaultResetAS4
        '
        Me.btnFaultResetAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFaultResetAS4.Location = New System.Drawing.Point(977, 491)
        Me.btnFaultResetAS4.Name = "btnFaultResetAS4"
        Me.btnFaultResetAS4.Size = New System.Drawing.Size(132, 42)
        Me.btnFaultResetAS4.TabIndex = 611
        Me.btnFaultResetAS4.Text = "Fault Reset"
        Me.btnFaultResetAS4.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.btnResetTotalsAS4)
        Me.GroupBox7.Controls.Add(Me.dgTotalsAS4)
        Me.GroupBox7.Location = New System.Drawing.Point(11, 394)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(491, 187)
        Me.GroupBox7.TabIndex = 610
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Station Data"
        '
        'btnResetTotalsAS4
        '
        Me.btnResetTotalsAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetTotalsAS4.Location = New System.Drawing.Point(432, 19)
        Me.btnResetTotalsAS4.Name = "btnResetTotalsAS4"
        Me.btnResetTotalsAS4.Size = New System.Drawing.Size(59, 51)
        Me.btnResetTotalsAS4.TabIndex = 1
        Me.btnResetTotalsAS4.Text = "Reset Totals"
        Me.btnResetTotalsAS4.UseVisualStyleBackColor = True
        '
        'dgTotalsAS4
        '
        Me.dgTotalsAS4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTotalsAS4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTotalsAS4.Location = New System.Drawing.Point(6, 19)
        Me.dgTotalsAS4.Name = "dgTotalsAS4"
        Me.dgTotalsAS4.Size = New System.Drawing.Size(420, 162)
        Me.dgTotalsAS4.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.txtTorqueJobPassAddressAS4)
        Me.GroupBox8.Controls.Add(Me.Label64)
        Me.GroupBox8.Controls.Add(Me.Label65)
        Me.GroupBox8.Controls.Add(Me.Label66)
        Me.GroupBox8.Controls.Add(Me.Label67)
        Me.GroupBox8.Controls.Add(Me.Label68)
        Me.GroupBox8.Controls.Add(Me.txtTorqueJobStartAddressAS4)
        Me.GroupBox8.Controls.Add(Me.Label69)
        Me.GroupBox8.Controls.Add(Me.txtTorqueJobAddress3AS4)
        Me.GroupBox8.Controls.Add(Me.txtProductionIDAS4)
        Me.GroupBox8.Controls.Add(Me.Label70)
        Me.GroupBox8.Controls.Add(Me.dgAS4)
        Me.GroupBox8.Controls.Add(Me.txtCartClearAddressAS4)
        Me.GroupBox8.Controls.Add(Me.Label71)
        Me.GroupBox8.Controls.Add(Me.txtTorqueJobAddress2AS4)
        Me.GroupBox8.Controls.Add(Me.txtColorAS4)
        Me.GroupBox8.Controls.Add(Me.Label72)
        Me.GroupBox8.Controls.Add(Me.Label73)
        Me.GroupBox8.Controls.Add(Me.txtCartReleaseAddressAS4)
        Me.GroupBox8.Controls.Add(Me.txtColorCodeAS4)
        Me.GroupBox8.Controls.Add(Me.Label74)
        Me.GroupBox8.Controls.Add(Me.txtFinishAS4)
        Me.GroupBox8.Controls.Add(Me.Label75)
        Me.GroupBox8.Controls.Add(Me.txtLessFinishAS4)
        Me.GroupBox8.Controls.Add(Me.txtTorqueJobAddress1AS4)
        Me.GroupBox8.Controls.Add(Me.Label76)
        Me.GroupBox8.Controls.Add(Me.txtSAPNumberAS4)
        Me.GroupBox8.Controls.Add(Me.Label77)
        Me.GroupBox8.Controls.Add(Me.txtFaultAddressAS4)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 41)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1109, 343)
        Me.GroupBox8.TabIndex = 609
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Current Part"
        '
        'txtTorqueJobPassAddressAS4
        '
        Me.txtTorqueJobPassAddressAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobPassAddressAS4.Location = New System.Drawing.Point(1034, 39)
        Me.txtTorqueJobPassAddressAS4.Name = "txtTorqueJobPassAddressAS4"
        Me.txtTorqueJobPassAddressAS4.Size = New System.Drawing.Size(57, 20)
        Me.txtTorqueJobPassAddressAS4.TabIndex = 606
        Me.txtTorqueJobPassAddressAS4.Visible = False
        '
        'Label64
        '
        Me.Label64.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(939, 40)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(90, 13)
        Me.Label64.TabIndex = 605
        Me.Label64.Text = "Torque Job Pass:"
        Me.Label64.Visible = False
        '
        'Label65
        '
        Me.Label65.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(939, 22)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(89, 13)
        Me.Label65.TabIndex = 604
        Me.Label65.Text = "Torque Job Start:"
        Me.Label65.Visible = False
        '
        'Label66
        '
        Me.Label66.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(791, 62)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(73, 13)
        Me.Label66.TabIndex = 603
        Me.Label66.Text = "Torque Job 3:"
        Me.Label66.Visible = False
        '
        'Label67
        '
        Me.Label67.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(791, 42)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(73, 13)
        Me.Label67.TabIndex = 602
        Me.Label67.Text = "Torque Job 2:"
        Me.Label67.Visible = False
        '
        'Label68
        '
        Me.Label68.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(791, 22)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(73, 13)
        Me.Label68.TabIndex = 601
        Me.Label68.Text = "Torque Job 1:"
        Me.Label68.Visible = False
        '
        'txtTorqueJobStartAddressAS4
        '
        Me.txtTorqueJobStartAddressAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobStartAddressAS4.Location = New System.Drawing.Point(1034, 19)
        Me.txtTorqueJobStartAddressAS4.Name = "txtTorqueJobStartAddressAS4"
        Me.txtTorqueJobStartAddressAS4.Size = New System.Drawing.Size(57, 20)
        Me.txtTorqueJobStartAddressAS4.TabIndex = 600
        Me.txtTorqueJobStartAddressAS4.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(10, 19)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(43, 13)
        Me.Label69.TabIndex = 587
        Me.Label69.Text = "Part ID:"
        '
        'txtTorqueJobAddress3AS4
        '
        Me.txtTorqueJobAddress3AS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress3AS4.Location = New System.Drawing.Point(870, 59)
        Me.txtTorqueJobAddress3AS4.Name = "txtTorqueJobAddress3AS4"
        Me.txtTorqueJobAddress3AS4.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress3AS4.TabIndex = 599
        Me.txtTorqueJobAddress3AS4.Visible = False
        '
        'txtProductionIDAS4
        '
        Me.txtProductionIDAS4.Enabled = False
        Me.txtProductionIDAS4.Location = New System.Drawing.Point(110, 16)
        Me.txtProductionIDAS4.Name = "txtProductionIDAS4"
        Me.txtProductionIDAS4.Size = New System.Drawing.Size(230, 20)
        Me.txtProductionIDAS4.TabIndex = 586
        '
        'Label70
        '
        Me.Label70.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(677, 62)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(56, 13)
        Me.Label70.TabIndex = 598
        Me.Label70.Text = "Cart Clear:"
        Me.Label70.Visible = False
        '
        'dgAS4
        '
        Me.dgAS4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgAS4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAS4.Location = New System.Drawing.Point(9, 97)
        Me.dgAS4.Name = "dgAS4"
        Me.dgAS4.Size = New System.Drawing.Size(1094, 240)
        Me.dgAS4.TabIndex = 585
        '
        'txtCartClearAddressAS4
        '
        Me.txtCartClearAddressAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartClearAddressAS4.Location = New System.Drawing.Point(737, 59)
        Me.txtCartClearAddressAS4.Name = "txtCartClearAddressAS4"
        Me.txtCartClearAddressAS4.Size = New System.Drawing.Size(48, 20)
        Me.txtCartClearAddressAS4.TabIndex = 597
        Me.txtCartClearAddressAS4.Visible = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(362, 71)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(34, 13)
        Me.Label71.TabIndex = 584
        Me.Label71.Text = "Color:"
        '
        'txtTorqueJobAddress2AS4
        '
        Me.txtTorqueJobAddress2AS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress2AS4.Location = New System.Drawing.Point(870, 35)
        Me.txtTorqueJobAddress2AS4.Name = "txtTorqueJobAddress2AS4"
        Me.txtTorqueJobAddress2AS4.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress2AS4.TabIndex = 596
        Me.txtTorqueJobAddress2AS4.Visible = False
        '
        'txtColorAS4
        '
        Me.txtColorAS4.Enabled = False
        Me.txtColorAS4.Location = New System.Drawing.Point(437, 68)
        Me.txtColorAS4.Name = "txtColorAS4"
        Me.txtColorAS4.Size = New System.Drawing.Size(230, 20)
        Me.txtColorAS4.TabIndex = 583
        '
        'Label72
        '
        Me.Label72.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(677, 40)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(54, 13)
        Me.Label72.TabIndex = 595
        Me.Label72.Text = "Cart Stop:"
        Me.Label72.Visible = False
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(362, 45)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(62, 13)
        Me.Label73.TabIndex = 582
        Me.Label73.Text = "Color Code:"
        '
        'txtCartReleaseAddressAS4
        '
        Me.txtCartReleaseAddressAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCartReleaseAddressAS4.Location = New System.Drawing.Point(737, 37)
        Me.txtCartReleaseAddressAS4.Name = "txtCartReleaseAddressAS4"
        Me.txtCartReleaseAddressAS4.Size = New System.Drawing.Size(48, 20)
        Me.txtCartReleaseAddressAS4.TabIndex = 594
        Me.txtCartReleaseAddressAS4.Visible = False
        '
        'txtColorCodeAS4
        '
        Me.txtColorCodeAS4.Enabled = False
        Me.txtColorCodeAS4.Location = New System.Drawing.Point(437, 42)
        Me.txtColorCodeAS4.Name = "txtColorCodeAS4"
        Me.txtColorCodeAS4.Size = New System.Drawing.Size(230, 20)
        Me.txtColorCodeAS4.TabIndex = 581
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(362, 19)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(69, 13)
        Me.Label74.TabIndex = 580
        Me.Label74.Text = "Finish Part #:"
        '
        'txtFinishAS4
        '
        Me.txtFinishAS4.Enabled = False
        Me.txtFinishAS4.Location = New System.Drawing.Point(437, 16)
        Me.txtFinishAS4.Name = "txtFinishAS4"
        Me.txtFinishAS4.Size = New System.Drawing.Size(230, 20)
        Me.txtFinishAS4.TabIndex = 579
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(10, 71)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(94, 13)
        Me.Label75.TabIndex = 578
        Me.Label75.Text = "Less Finish Part #:"
        '
        'txtLessFinishAS4
        '
        Me.txtLessFinishAS4.Enabled = False
        Me.txtLessFinishAS4.Location = New System.Drawing.Point(110, 68)
        Me.txtLessFinishAS4.Name = "txtLessFinishAS4"
        Me.txtLessFinishAS4.Size = New System.Drawing.Size(230, 20)
        Me.txtLessFinishAS4.TabIndex = 577
        '
        'txtTorqueJobAddress1AS4
        '
        Me.txtTorqueJobAddress1AS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTorqueJobAddress1AS4.Location = New System.Drawing.Point(870, 16)
        Me.txtTorqueJobAddress1AS4.Name = "txtTorqueJobAddress1AS4"
        Me.txtTorqueJobAddress1AS4.Size = New System.Drawing.Size(63, 20)
        Me.txtTorqueJobAddress1AS4.TabIndex = 589
        Me.txtTorqueJobAddress1AS4.Visible = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(10, 45)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(71, 13)
        Me.Label76.TabIndex = 576
        Me.Label76.Text = "SAP Number:"
        '
        'txtSAPNumberAS4
        '
        Me.txtSAPNumberAS4.Enabled = False
        Me.txtSAPNumberAS4.Location = New System.Drawing.Point(110, 42)
        Me.txtSAPNumberAS4.Name = "txtSAPNumberAS4"
        Me.txtSAPNumberAS4.Size = New System.Drawing.Size(230, 20)
        Me.txtSAPNumberAS4.TabIndex = 575
        '
        'Label77
        '
        Me.Label77.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(677, 22)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(33, 13)
        Me.Label77.TabIndex = 586
        Me.Label77.Text = "Fault:"
        Me.Label77.Visible = False
        '
        'txtFaultAddressAS4
        '
        Me.txtFaultAddressAS4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaultAddressAS4.Location = New System.Drawing.Point(737, 19)
        Me.txtFaultAddressAS4.Name = "txtFaultAddressAS4"
        Me.txtFaultAddressAS4.Size = New System.Drawing.Size(48, 20)
        Me.txtFaultAddressAS4.TabIndex = 585
        Me.txtFaultAddressAS4.Visible = False
        '
        'txtScanBadgeAS4
        '
        Me.txtScanBadgeAS4.Location = New System.Drawing.Point(334, 9)
        Me.txtScanBadgeAS4.Name = "txtScanBadgeAS4"
        Me.txtScanBadgeAS4.Size = New System.Drawing.Size(144, 20)
        Me.txtScanBadgeAS4.TabIndex = 607
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(8, 12)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(76, 13)
        Me.Label79.TabIndex = 606
        Me.Label79.Text = "Scan Console:"
        '
        'txtScanBarcodeAS4
        '
        Me.txtScanBarcodeAS4.Location = New System.Drawing.Point(90, 9)
        Me.txtScanBarcodeAS4.Name = "txtScanBarcodeAS4"
        Me.txtScanBarcodeAS4.Size = New System.Drawing.Size(157, 20)
        Me.txtScanBarcodeAS4.TabIndex = 605
        '
        'PreAssemblyStation1
        '
        Me.PreAssemblyStation1.Controls.Add(Me.dgPTLLightsTempPS1)
        Me.PreAssemblyStation1.Controls.Add(Me.txtScanItemPS1)
        Me.PreAssemblyStation1.Controls.Add(Label80)
        Me.PreAssemblyStation1.Controls.Add(Me.lblStatusPS1)
        Me.PreAssemblyStation1.Controls.Add(Me.dgStationPTLInputsPS1)
        Me.PreAssemblyStation1.Controls.Add(Me.Label82)
        Me.PreAssemblyStation1.Controls.Add(Me.txtStationIDPS1)
        Me.PreAssemblyStation1.Controls.Add(Me.btnRejectPartPS1)
        Me.PreAssemblyStation1.Controls.Add(Me.btnAcceptPartPS1)
        Me.PreAssemblyStation1.Controls.Add(Me.btnFaultResetPS1)
        Me.PreAssemblyStation1.Controls.Add(Me.GroupBox9)
        Me.PreAssemblyStation1.Controls.Add(Me.GroupBox10)
        Me.PreAssemblyStation1.Controls.Add(Me.txtScanBadgePS1)
        Me.PreAssemblyStation1.Controls.Add(Label97)
        Me.PreAssemblyStation1.Controls.Add(Me.Label98)
        Me.PreAssemblyStation1.Controls.Add(Me.txtScanBarcodePS1)
        Me.PreAssemblyStation1.Location = New System.Drawing.Point(4, 22)
        Me.PreAssemblyStation1.Name = "PreAssemblyStation1"
        Me.PreAssemblyStation1.Size = New System.Drawing.Size(1121, 590)
        Me.PreAssemblyStation1.TabIndex = 5
        Me.PreAssemblyStation1.Text = "PreAssembly Station 1"
        Me.PreAssemblyStation1.UseVisualStyleBackColor = True
        '
        'dgPTLLightsTempPS1
        '
        Me.dgPTLLightsTempPS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPTLLightsTempPS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPTLLightsTempPS1.Location = New System.Drawing.Point(521, 463)
        Me.dgPTLLightsTempPS1.Name = "dgPTLLightsTempPS1"
        Me.dgPTLLightsTempPS1.Size = New System.Drawing.Size(122, 48)
        Me.dgPTLLightsTempPS1.TabIndex = 621
        Me.dgPTLLightsTempPS1.Visible = False
        '
        'txtScanItemPS1
        '
        Me.txtScanItemPS1.Location = New System.Drawing.Point(552, 9)
        Me.txtScanItemPS1.Name = "txtScanItemPS1"
        Me.txtScanItemPS1.Size = New System.Drawing.Size(144, 20)
        Me.txtScanItemPS1.TabIndex = 619
        '
        'lblStatusPS1
        '
        Me.lblStatusPS1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusPS1.BackColor = System.Drawing.Color.White
        Me.lblStatusPS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatusPS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusPS1.ForeColor = System.Drawing.Color.White
        Me.lblStatusPS1.Location = New System.Drawing.Point(508, 395)
        Me.lblStatusPS1.Name = "lblStatusPS1"
        Me.lblStatusPS1.Size = New System.Drawing.Size(601, 51)
        Me.lblStatusPS1.TabIndex = 618
        Me.lblStatusPS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatusPS1.Visible = False
        '
        'dgStationPTLInputsPS1
        '
        Me.dgStationPTLInputsPS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgStationPTLInputsPS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgStationPTLInputsPS1.Location = New System.Drawing.Point(521, 517)
        Me.dgStationPTLInputsPS1.Name = "dgStationPTLInputsPS1"
        Me.dgStationPTLInputsPS1.Size = New System.Drawing.Size(122, 48)
        Me.dgStationPTLInputsPS1.TabIndex = 617
        Me.dgStationPTLInputsPS1.Visible = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(713, 12)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(57, 13)
        Me.Label82.TabIndex = 616
        Me.Label82.Text = "Station ID:"
        '
        'txtStationIDPS1
        '
        Me.txtStationIDPS1.Location = New System.Drawing.Point(793, 9)
        Me.txtStationIDPS1.Name = "txtStationIDPS1"
        Me.txtStationIDPS1.Size = New System.Drawing.Size(88, 20)
        Me.txtStationIDPS1.TabIndex = 615
        Me.txtStationIDPS1.Text = "5"
        '
        'btnRejectPartPS1
        '
        Me.btnRejectPartPS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRejectPartPS1.Location = New System.Drawing.Point(839, 539)
        Me.btnRejectPartPS1.Name = "btnRejectPartPS1"
        Me.btnRejectPartPS1.Size = New System.Drawing.Size(132, 42)
        Me.btnRejectPartPS1.TabIndex = 614
        Me.btnRejectPartPS1.Text = "Reject Part"
        Me.btnRejectPartPS1.UseVisualStyleBackColor = True
        '
        'btnAcceptPartPS1
        '
        Me.btnAcceptPartPS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptPartPS1.Location = New System.Drawing.Point(839, 491)
        Me.btnAcceptPartPS1.Name = "btnAcceptPartPS1"
        Me.btnAcceptPartPS1.Size = New System.Drawing.Size(132, 42)
        Me.btnAcceptPartPS1.TabIndex = 613
        Me.btnAcceptPartPS1.Text = "Accept Part "
        Me.btnAcceptPartPS1.UseVisualStyleBackColor = True
        '
        'btnFaultResetPS1
        '
        Me.btnFaultResetPS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFaultResetPS1.Location = New System.Drawing.Point(977, 491)
        Me.btnFaultResetPS1.Name = "btnFaultResetPS1"
        Me.btnFaultResetPS1.Size = New System.Drawing.Size(132, 42)
        Me.btnFaultResetPS1.TabIndex = 611
        Me.btnFaultResetPS1.Text = "Fault Reset"
        Me.btnFaultResetPS1.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.btnResetTotalsPS1)
        Me.GroupBox9.Controls.Add(Me.dgTotalsPS1)
        Me.GroupBox9.Location = New System.Drawing.Point(11, 394)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(491, 187)
        Me.GroupBox9.TabIndex = 610
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Station Data"
        '
        'btnResetTotalsPS1
        '
        Me.btnResetTotalsPS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetTotalsPS1.Location = New System.Drawing.Point(432, 19)
        Me.btnResetTotalsPS1.Name = "btnResetTotalsPS1"
        Me.btnResetTotalsPS1.Size = New System.Drawing.Size(59, 51)
        Me.btnResetTotalsPS1.TabIndex = 1
        Me.btnResetTotalsPS1.Text = "Reset Totals"
        Me.btnResetTotalsPS1.UseVisualStyleBackColor = True
        '
        'dgTotalsPS1
        '
        Me.dgTotalsPS1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTotalsPS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTotalsPS1.Location = New System.Drawing.Point(6, 19)
        Me.dgTotalsPS1.Name = "dgTotalsPS1"
        Me.dgTotalsPS1.Size = New System.Drawing.Size(420, 162)
        Me.dgTotalsPS1.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.Label88)
        Me.GroupBox10.Controls.Add(Me.txtProductionIDPS1)
        Me.GroupBox10.Controls.Add(Me.dgPS1)
        Me.GroupBox10.Controls.Add(Me.Label90)
        Me.GroupBox10.Controls.Add(Me.txtColorPS1)
        Me.GroupBox10.Controls.Add(Me.Label92)
        Me.GroupBox10.Controls.Add(Me.txtColorCodePS1)
        Me.GroupBox10.Controls.Add(Me.Label93)
        Me.GroupBox10.Controls.Add(Me.txtFinishPS1)
        Me.GroupBox10.Controls.Add(Me.Label94)
        Me.GroupBox10.Controls.Add(Me.txtLessFinishPS1)
        Me.GroupBox10.Controls.Add(Me.Label95)
        Me.GroupBox10.Controls.Add(Me.txtSAPNumberPS1)
        Me.GroupBox10.Controls.Add(Me.Label96)
        Me.GroupBox10.Controls.Add(Me.txtFaultAddressPS1)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 41)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(1109, 343)
        Me.GroupBox10.TabIndex = 609
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Current Part"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(10, 19)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(43, 13)
        Me.Label88.TabIndex = 587
        Me.Label88.Text = "Part ID:"
        '
        'txtProductionIDPS1
        '
        Me.txtProductionIDPS1.Enabled = False
        Me.txtProductionIDPS1.Location = New System.Drawing.Point(110, 16)
        Me.txtProductionIDPS1.Name = "txtProductionIDPS1"
        Me.txtProductionIDPS1.Size = New System.Drawing.Size(230, 20)
        Me.txtProductionIDPS1.TabIndex = 586
        '
        'dgPS1
        '
        Me.dgPS1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPS1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPS1.Location = New System.Drawing.Point(9, 97)
        Me.dgPS1.Name = "dgPS1"
        Me.dgPS1.Size = New System.Drawing.Size(1094, 240)
        Me.dgPS1.TabIndex = 585
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(362, 71)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(34, 13)
        Me.Label90.TabIndex = 584
        Me.Label90.Text = "Color:"
        '
        'txtColorPS1
        '
        Me.txtColorPS1.Enabled = False
        Me.txtColorPS1.Location = New System.Drawing.Point(437, 68)
        Me.txtColorPS1.Name = "txtColorPS1"
        Me.txtColorPS1.Size = New System.Drawing.Size(230, 20)
        Me.txtColorPS1.TabIndex = 583
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(362, 45)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(62, 13)
        Me.Label92.TabIndex = 582
        Me.Label92.Text = "Color Code:"
        '
        'txtColorCodePS1
        '
        Me.txtColorCodePS1.Enabled = False
        Me.txtColorCodePS1.Location = New System.Drawing.Point(437, 42)
        Me.txtColorCodePS1.Name = "txtColorCodePS1"
        Me.txtColorCodePS1.Size = New System.Drawing.Size(230, 20)
        Me.txtColorCodePS1.TabIndex = 581
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(362, 19)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(69, 13)
        Me.Label93.TabIndex = 580
        Me.Label93.Text = "Finish Part #:"
        '
        'txtFinishPS1
        '
        Me.txtFinishPS1.Enabled = False
        Me.txtFinishPS1.Location = New System.Drawing.Point(437, 16)
        Me.txtFinishPS1.Name = "txtFinishPS1"
        Me.txtFinishPS1.Size = New System.Drawing.Size(230, 20)
        Me.txtFinishPS1.TabIndex = 579
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(10, 71)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(94, 13)
        Me.Label94.TabIndex = 578
        Me.Label94.Text = "Less Finish Part #:"
        '
        'txtLessFinishPS1
        '
        Me.txtLessFinishPS1.Enabled = False
        Me.txtLessFinishPS1.Location = New System.Drawing.Point(110, 68)
        Me.txtLessFinishPS1.Name = "txtLessFinishPS1"
        Me.txtLessFinishPS1.Size = New System.Drawing.Size(230, 20)
        Me.txtLessFinishPS1.TabIndex = 577
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(10, 45)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(71, 13)
        Me.Label95.TabIndex = 576
        Me.Label95.Text = "SAP Number:"
        '
        'txtSAPNumberPS1
        '
        Me.txtSAPNumberPS1.Enabled = False
        Me.txtSAPNumberPS1.Location = New System.Drawing.Point(110, 42)
        Me.txtSAPNumberPS1.Name = "txtSAPNumberPS1"
        Me.txtSAPNumberPS1.Size = New System.Drawing.Size(230, 20)
        Me.txtSAPNumberPS1.TabIndex = 575
        '
        'Label96
        '
        Me.Label96.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(677, 22)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(33, 13)
        Me.Label96.TabIndex = 586
        Me.Label96.Text = "Fault:"
        Me.Label96.Visible = False
        '
        'txtFaultAddressPS1
        '
        Me.txtFaultAddressPS1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaultAddressPS1.Location = New System.Drawing.Point(737, 19)
        Me.txtFaultAddressPS1.Name = "txtFaultAddressPS1"
        Me.txtFaultAddressPS1.Size = New System.Drawing.Size(48, 20)
        Me.txtFaultAddressPS1.TabIndex = 585
        Me.txtFaultAddressPS1.Visible = False
        '
        'txtScanBadgePS1
        '
        Me.txtScanBadgePS1.Location = New System.Drawing.Point(334, 9)
        Me.txtScanBadgePS1.Name = "txtScanBadgePS1"
        Me.txtScanBadgePS1.Size = New System.Drawing.Size(144, 20)
        Me.txtScanBadgePS1.TabIndex = 607
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(8, 12)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(69, 13)
        Me.Label98.TabIndex = 606
        Me.Label98.Text = "Scan SAP #:"
        '
        'txtScanBarcodePS1
        '
        Me.txtScanBarcodePS1.Location = New System.Drawing.Point(90, 9)
        Me.txtScanBarcodePS1.Name = "txtScanBarcodePS1"
        Me.txtScanBarcodePS1.Size = New System.Drawing.Size(157, 20)
        Me.txtScanBarcodePS1.TabIndex = 605
        '
        'PreAssemblyStation2
        '
        Me.PreAssemblyStation2.Controls.Add(Me.dgPTLLightsTempPS2)
        Me.PreAssemblyStation2.Controls.Add(Me.txtScanItemPS2)
        Me.PreAssemblyStation2.Controls.Add(Label99)
        Me.PreAssemblyStation2.Controls.Add(Me.lblStatusPS2)
        Me.PreAssemblyStation2.Controls.Add(Me.dgStationPTLInputsPS2)
        Me.PreAssemblyStation2.Controls.Add(Me.Label101)
        Me.PreAssemblyStation2.Controls.Add(Me.txtStationIDPS2)
        Me.PreAssemblyStation2.Controls.Add(Me.btnRejectPartPS2)
        Me.PreAssemblyStation2.Controls.Add(Me.btnAcceptPartPS2)
        Me.PreAssemblyStation2.Controls.Add(Me.btnFaultResetPS2)
        Me.PreAssemblyStation2.Controls.Add(Me.GroupBox11)
        Me.PreAssemblyStation2.Controls.Add(Me.GroupBox12)
        Me.PreAssemblyStation2.Controls.Add(Me.txtScanBadgePS2)
        Me.PreAssemblyStation2.Controls.Add(Label116)
        Me.PreAssemblyStation2.Controls.Add(Me.Label117)
        Me.PreAssemblyStation2.Controls.Add(Me.txtScanBarcodePS2)
        Me.PreAssemblyStation2.Location = New System.Drawing.Point(4, 22)
        Me.PreAssemblyStation2.Name = "PreAssemblyStation2"
        Me.PreAssemblyStation2.Size = New System.Drawing.Size(1121, 590)
        Me.PreAssemblyStation2.TabIndex = 6
        Me.PreAssemblyStation2.Text = "PreAssembly Station 2"
        Me.PreAssemblyStation2.UseVisualStyleBackColor = True
        '
        'dgPTLLightsTempPS2
        '
        Me.dgPTLLightsTempPS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPTLLightsTempPS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPTLLightsTempPS2.Location = New System.Drawing.Point(521, 463)
        Me.dgPTLLightsTempPS2.Name = "dgPTLLightsTempPS2"
        Me.dgPTLLightsTempPS2.Size = New System.Drawing.Size(122, 48)
        Me.dgPTLLightsTempPS2.TabIndex = 621
        Me.dgPTLLightsTempPS2.Visible = False
        '
        'txtScanItemPS2
        '
        Me.txtScanItemPS2.Location = New System.Drawing.Point(552, 9)
        Me.txtScanItemPS2.Name = "txtScanItemPS2"
        Me.txtScanItemPS2.Size = New System.Drawing.Size(144, 20)
        Me.txtScanItemPS2.TabIndex = 619
        '
        'lblStatusPS2
        '
        Me.lblStatusPS2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusPS2.BackColor = System.Drawing.Color.White
        Me.lblStatusPS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatusPS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusPS2.ForeColor = System.Drawing.Color.White
        Me.lblStatusPS2.Location = New System.Drawing.Point(508, 395)
        Me.lblStatusPS2.Name = "lblStatusPS2"
        Me.lblStatusPS2.Size = New System.Drawing.Size(601, 51)
        Me.lblStatusPS2.TabIndex = 618
        Me.lblStatusPS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatusPS2.Visible = False
        '
        'dgStationPTLInputsPS2
        '
        Me.dgStationPTLInputsPS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgStationPTLInputsPS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgStationPTLInputsPS2.Location = New System.Drawing.Point(521, 517)
        Me.dgStationPTLInputsPS2.Name = "dgStationPTLInputsPS2"
        Me.dgStationPTLInputsPS2.Size = New System.Drawing.Size(122, 48)
        Me.dgStationPTLInputsPS2.TabIndex = 617
        Me.dgStationPTLInputsPS2.Visible = False
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(713, 12)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(57, 13)
        Me.Label101.TabIndex = 616
        Me.Label101.Text = "Station ID:"
        '
        'txtStationIDPS2
        '
        Me.txtStationIDPS2.Location = New System.Drawing.Point(793, 9)
        Me.txtStationIDPS2.Name = "txtStationIDPS2"
        Me.txtStationIDPS2.Size = New System.Drawing.Size(88, 20)
        Me.txtStationIDPS2.TabIndex = 615
        Me.txtStationIDPS2.Text = "6"
        '
        'btnRejectPartPS2
        '
        Me.btnRejectPartPS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRejectPartPS2.Location = New System.Drawing.Point(839, 539)
        Me.btnRejectPartPS2.Name = "btnRejectPartPS2"
        Me.btnRejectPartPS2.Size = New System.Drawing.Size(132, 42)
        Me.btnRejectPartPS2.TabIndex = 614
        Me.btnRejectPartPS2.Text = "Reject Part"
        Me.btnRejectPartPS2.UseVisualStyleBackColor = True
        '
        'btnAcceptPartPS2
        '
        Me.btnAcceptPartPS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptPartPS2.Location = New System.Drawing.Point(839, 491)
        Me.btnAcceptPartPS2.Name = "btnAcceptPartPS2"
        Me.btnAcceptPartPS2.Size = New System.Drawing.Size(132, 42)
        Me.btnAcceptPartPS2.TabIndex = 613
        Me.btnAcceptPartPS2.Text = "Accept Part "
        Me.btnAcceptPartPS2.UseVisualStyleBackColor = True
        '
        'btnFaultResetPS2
        '
        Me.btnFaultResetPS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFaultResetPS2.Location = New System.Drawing.Point(977, 491)
        Me.btnFaultResetPS2.Name = "btnFaultResetPS2"
        Me.btnFaultResetPS2.Size = New System.Drawing.Size(132, 42)
        Me.btnFaultResetPS2.TabIndex = 611
        Me.btnFaultResetPS2.Text = "Fault Reset"
        Me.btnFaultResetPS2.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.btnResetTotalsPS2)
        Me.GroupBox11.Controls.Add(Me.dgTotalsPS2)
        Me.GroupBox11.Location = New System.Drawing.Point(11, 394)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(491, 187)
        Me.GroupBox11.TabIndex = 610
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Station Data"
        '
        'btnResetTotalsPS2
        '
        Me.btnResetTotalsPS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResetTotalsPS2.Location = New System.Drawing.Point(432, 19)
        Me.btnResetTotalsPS2.Name = "btnResetTotalsPS2"
        Me.btnResetTotalsPS2.Size = New System.Drawing.Size(59, 51)
        Me.btnResetTotalsPS2.TabIndex = 1
        Me.btnResetTotalsPS2.Text = "Reset Totals"
        Me.btnResetTotalsPS2.UseVisualStyleBackColor = True
        '
        'dgTotalsPS2
        '
        Me.dgTotalsPS2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTotalsPS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTotalsPS2.Location = New System.Drawing.Point(6, 19)
        Me.dgTotalsPS2.Name = "dgTotalsPS2"
        Me.dgTotalsPS2.Size = New System.Drawing.Size(420, 162)
        Me.dgTotalsPS2.TabIndex = 0
        '
        'GroupBox12
        '
        Me.GroupBox12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox12.Controls.Add(Me.Label107)
        Me.GroupBox12.Controls.Add(Me.txtProductionIDPS2)
        Me.GroupBox12.Controls.Add(Me.dgPS2)
        Me.GroupBox12.Controls.Add(Me.Label109)
        Me.GroupBox12.Controls.Add(Me.txtColorPS2)
        Me.GroupBox12.Controls.Add(Me.Label111)
        Me.GroupBox12.Controls.Add(Me.txtColorCodePS2)
        Me.GroupBox12.Controls.Add(Me.Label112)
        Me.GroupBox12.Controls.Add(Me.txtFinishPS2)
        Me.GroupBox12.Controls.Add(Me.Label113)
        Me.GroupBox12.Controls.Add(Me.txtLessFinishPS2)
        Me.GroupBox12.Controls.Add(Me.Label114)
        Me.GroupBox12.Controls.Add(Me.txtSAPNumberPS2)
        Me.GroupBox12.Controls.Add(Me.Label115)
        Me.GroupBox12.Controls.Add(Me.txtFaultAddressPS2)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 41)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(1109, 343)
        Me.GroupBox12.TabIndex = 609
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Current Part"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(10, 19)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(43, 13)
        Me.Label107.TabIndex = 587
        Me.Label107.Text = "Part ID:"
        '
        'txtProductionIDPS2
        '
        Me.txtProductionIDPS2.Enabled = False
        Me.txtProductionIDPS2.Location = New System.Drawing.Point(110, 16)
        Me.txtProductionIDPS2.Name = "txtProductionIDPS2"
        Me.txtProductionIDPS2.Size = New System.Drawing.Size(230, 20)
        Me.txtProductionIDPS2.TabIndex = 586
        '
        'dgPS2
        '
        Me.dgPS2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPS2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPS2.Location = New System.Drawing.Point(9, 97)
        Me.dgPS2.Name = "dgPS2"
        Me.dgPS2.Size = New System.Drawing.Size(1094, 240)
        Me.dgPS2.TabIndex = 585
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(362, 71)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(34, 13)
        Me.Label109.TabIndex = 584
        Me.Label109.Text = "Color:"
        '
        'txtColorPS2
        '
        Me.txtColorPS2.Enabled = False
        Me.txtColorPS2.Location = New System.Drawing.Point(437, 68)
        Me.txtColorPS2.Name = "txtColorPS2"
        Me.txtColorPS2.Size = New System.Drawing.Size(230, 20)
        Me.txtColorPS2.TabIndex = 583
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(362, 45)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(62, 13)
        Me.Label111.TabIndex = 582
        Me.Label111.Text = "Color Code:"
        '
        'txtColorCodePS2
        '
        Me.txtColorCodePS2.Enabled = False
        Me.txtColorCodePS2.Location = New System.Drawing.Point(437, 42)
        Me.txtColorCodePS2.Name = "txtColorCodePS2"
        Me.txtColorCodePS2.Size = New System.Drawing.Size(230, 20)
        Me.txtColorCodePS2.TabIndex = 581
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(362, 19)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(69, 13)
        Me.Label112.TabIndex = 580
        Me.Label112.Text = "Finish Part #:"
        '
        'txtFinishPS2
        '
        Me.txtFinishPS2.Enabled = False
        Me.txtFinishPS2.Location = New System.Drawing.Point(437, 16)
        Me.txtFinishPS2.Name = "txtFinishPS2"
        Me.txtFinishPS2.Size = New System.Drawing.Size(230, 20)
        Me.txtFinishPS2.TabIndex = 579
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(10, 71)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(94, 13)
        Me.Label113.TabIndex = 578
        Me.Label113.Text = "Less Finish Part #:"
        '
        'txtLessFinishPS2
        '
        Me.txtLessFinishPS2.Enabled = False
        Me.txtLessFinishPS2.Location = New System.Drawing.Point(110, 68)
        Me.txtLessFinishPS2.Name = "txtLessFinishPS2"
        Me.txtLessFinishPS2.Size = New System.Drawing.Size(230, 20)
        Me.txtLessFinishPS2.TabIndex = 577
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(10, 45)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(71, 13)
        Me.Label114.TabIndex = 576
        Me.Label114.Text = "SAP Number:"
        '
        'txtSAPNumberPS2
        '
        Me.txtSAPNumberPS2.Enabled = False
        Me.txtSAPNumberPS2.Location = New System.Drawing.Point(110, 42)
        Me.txtSAPNumberPS2.Name = "txtSAPNumberPS2"
        Me.txtSAPNumberPS2.Size = New System.Drawing.Size(230, 20)
        Me.txtSAPNumberPS2.TabIndex = 575
        '
        'Label115
        '
        Me.Label115.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(677, 22)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(33, 13)
        Me.Label115.TabIndex = 586
        Me.Label115.Text = "Fault:"
        Me.Label115.Visible = False
        '
        'txtFaultAddressPS2
        '
        Me.txtFaultAddressPS2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaultAddressPS2.Location = New System.Drawing.Point(737, 19)
        Me.txtFaultAddressPS2.Name = "txtFaultAddressPS2"
        Me.txtFaultAddressPS2.Size = New System.Drawing.Size(48, 20)
        Me.txtFaultAddressPS2.TabIndex = 585
        Me.txtFaultAddressPS2.Visible = False
        '
        'txtScanBadgePS2
        '
        Me.txtScanBadgePS2.Location = New System.Drawing.Point(334, 9)
        Me.txtScanBadgePS2.Name = "txtScanBadgePS2"
        Me.txtScanBadgePS2.Size = New System.Drawing.Size(144, 20)
        Me.txtScanBadgePS2.TabIndex = 607
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(8, 12)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(69, 13)
        Me.Label117.TabIndex = 606
        Me.Label117.Text = "Scan SAP #:"
        '
        'txtScanBarcodePS2
        '
        Me.txtScanBarcodePS2.Location = New System.Drawing.Point(90, 9)
        Me.txtScanBarcodePS2.Name = "txtScanBarcodePS2"
        Me.txtScanBarcodePS2.Size = New System.Drawing.Size(157, 20)
        Me.txtScanBarcodePS2.TabIndex = 605
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 640)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.Text = "Main"
        Me.TabControl1.ResumeLayout(False)
        Me.MainTab.ResumeLayout(False)
        Me.MainTab.PerformLayout()
        CType(Me.dgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AssemblyStation1.ResumeLayout(False)
        Me.AssemblyStation1.PerformLayout()
        CType(Me.dgPTLLightsTempAS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgStationPTLInputsAS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgTotalsAS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgAS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AssemblyStation2.ResumeLayout(False)
        Me.AssemblyStation2.PerformLayout()
        CType(Me.dgPTLLightsTempAS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgStationPTLInputsAS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgTotalsAS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgAS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AssemblyStation3.ResumeLayout(False)
        Me.AssemblyStation3.PerformLayout()
        CType(Me.dgPTLLightsTempAS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgStationPTLInputsAS3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgTotalsAS3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.dgAS3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AssemblyStation4.ResumeLayout(False)
        Me.AssemblyStation4.PerformLayout()
        CType(Me.dgPTLLightsTempAS4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgStationPTLInputsAS4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.dgTotalsAS4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.dgAS4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PreAssemblyStation1.ResumeLayout(False)
        Me.PreAssemblyStation1.PerformLayout()
        CType(Me.dgPTLLightsTempPS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgStationPTLInputsPS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.dgTotalsPS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.dgPS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PreAssemblyStation2.ResumeLayout(False)
        Me.PreAssemblyStation2.PerformLayout()
        CType(Me.dgPTLLightsTempPS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgStationPTLInputsPS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.dgTotalsPS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.dgPS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
