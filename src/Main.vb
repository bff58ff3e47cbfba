Imports System.Threading
Imports System.xml.XPath
Imports System.Deployment.Application
Imports System.Data.SqlClient
Imports System.drawing.printing
Imports System.drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer-owned container for non-visual components such as timers. It is separate from the
    ''' Controls collection, so anything added here is disposed through it, not through the control
    ''' tree.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The fields ending in AS2 are declared together here. Each is a Friend WithEvents field, so
    ''' any method whose Handles clause names the field is attached to the instance the field
    ''' currently holds, and assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents dgPTLLightsTempAS2 As System.Windows.Forms.DataGridView
    Friend WithEvents txtScanItemAS2 As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusAS2 As System.Windows.Forms.Label
    Friend WithEvents dgStationPTLInputsAS2 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Generically numbered labels such as this one are still Friend fields, so other code in the
    ''' same assembly can reach them by these exact names; renaming one breaks those references at
    ''' compile time rather than at run time.
    ''' </summary>
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtStationIDAS2 As System.Windows.Forms.TextBox
    Friend WithEvents btnRejectPartAS2 As System.Windows.Forms.Button
    Friend WithEvents btnAcceptPartAS2 As System.Windows.Forms.Button
    Friend WithEvents btnReleaseCarriageAS2 As System.Windows.Forms.Button
    Friend WithEvents btnFaultResetAS2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Group boxes only parent other controls. Moving a control into or out of one changes which
    ''' Controls collection owns it, but the field itself keeps pointing at the same instance.
    ''' </summary>
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnResetTotalsAS2 As System.Windows.Forms.Button
    Friend WithEvents dgTotalsAS2 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The several text boxes whose names end in Address are plain TextBox fields. Any value they
    ''' hold is a string, so code that needs a number from them must parse the Text property itself.
    ''' </summary>
    Friend WithEvents txtTorqueJobPassAddressAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtTorqueJobStartAddressAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtTorqueJobAddress3AS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtProductionIDAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each field stays Nothing until an instance is assigned to it, so touching a grid such as
    ''' this one earlier in the form's construction raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents dgAS2 As System.Windows.Forms.DataGridView
    Friend WithEvents txtCartClearAddressAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtTorqueJobAddress2AS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtColorAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtCartReleaseAddressAS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtColorCodeAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtFinishAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtLessFinishAS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobAddress1AS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtSAPNumberAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtFaultAddressAS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtScanBadgeAS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtScanBarcodeAS2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These three output boxes carry the AS3 suffix although they are declared among the AS2
    ''' fields. The order of field declarations has no effect on layout, tab order or event wiring,
    ''' which all come from properties and Handles clauses instead.
    ''' </summary>
    Friend WithEvents txtTorqueJobOutput3AS3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobOutput2AS3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTorqueJobOutput1AS3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The AS3 fields mirror the AS2 set name for name, so code that handles one group can be
    ''' matched to the other by swapping the suffix.
    ''' </summary>
    Friend WithEvents dgPTLLightsTempAS3 As System.Windows.Forms.DataGridView
    Friend WithEvents txtScanItemAS3 As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusAS3 As System.Windows.Forms.Label
    Friend WithEvents dgStationPTLInputsAS3 As System.Windows.Forms.DataGridView
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtStationIDAS3 As System.Windows.Forms.TextBox
    Friend WithEvents btnRejectPartAS3 As System.Windows.Forms.Button
    Friend WithEvents btnAcceptPartAS3 As System.Windows.Forms.Button
    Friend WithEvents btnReleaseCarriageAS3 As System.Windows.Forms.Button
    Friend WithEvents btnFaultResetAS3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnResetTotalsAS3 As System.Windows.Forms.Button
    Friend WithEvents dgTotalsAS3 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTorqueJobPassAddressAS3 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    ''' <summary>
    ''' This scan box carries the PS2 suffix, which is distinct from both AS2 and AS3, so it is not
    ''' part of either mirrored group above.
    ''' </summary>
    Friend WithEvents txtScanBarcodePS2 As System.Windows.Forms.TextBox

End Class
