' Partial form class that holds the live state of four assembly stations and two pallet stations.
' Each station has a fault flag, a status string, waiting flags for pick, scan and torque, a
' completion flag, a scanned item ID and a torque-complete flag. A ServerCommunication instance is
' created with the form. Dispose releases the designer's components before the base form's
' resources.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers, including the ServerCommunication instance, run before this body, so
    ''' InitializeComponent can assume the station fields already hold their starting values.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Station Parameters"

    'Assy Station 1
    'Status Dont change
    Private StationFaultAS1 As Boolean = False
    ''' <summary>
    ''' Every station starts with status "NO PART", no fault, no waiting or completion flags set,
    ''' and item ID 0.
    ''' </summary>
    Private StationStatusAS1 As String = "NO PART"
    Private StationWaitingPickAS1 As Boolean = False
    Private StationWaitingScanAS1 As Boolean = False
    Private StationWaitingTorqueAS1 As Boolean = False
    Private StationCompleteAS1 As Boolean = False
    'Item ID

    Private StationScanItemIDAS1 As Long = 0
    ''' <summary>
    ''' Assembly stations start with torque-complete False.
    ''' </summary>
    Private StationTorqueCompleteAS1 As Boolean = False

    'Assy station 2
    'Status Dont change
    Private StationFaultAS2 As Boolean = False
    Private StationStatusAS2 As String = "NO PART"
    Private StationWaitingPickAS2 As Boolean = False
    Private StationWaitingScanAS2 As Boolean = False
    Private StationWaitingTorqueAS2 As Boolean = False
    Private StationCompleteAS2 As Boolean = False
    'Item ID

    Private StationScanItemIDAS2 As Long = 0
    Private StationTorqueCompleteAS2 As Boolean = False

    'Assy station 3
    'Status Dont change
    Private StationFaultAS3 As Boolean = False
    Private StationStatusAS3 As String = "NO PART"
    Private StationWaitingPickAS3 As Boolean = False
    Private StationWaitingScanAS3 As Boolean = False
    Private StationWaitingTorqueAS3 As Boolean = False
    Private StationCompleteAS3 As Boolean = False
    'Item ID

    Private StationScanItemIDAS3 As Long = 0
    Private StationTorqueCompleteAS3 As Boolean = False

    'Assy station 4
    'Status Dont change
    Private StationFaultAS4 As Boolean = False
    Private StationStatusAS4 As String = "NO PART"
    Private StationWaitingPickAS4 As Boolean = False
    Private StationWaitingScanAS4 As Boolean = False
    Private StationWaitingTorqueAS4 As Boolean = False
    Private StationCompleteAS4 As Boolean = False
    'Item ID

    Private StationScanItemIDAS4 As Long = 0
    Private StationTorqueCompleteAS4 As Boolean = False


    'Pallet station 1
    'Status Dont change
    Private StationFaultPS1 As Boolean = False
    Private StationStatusPS1 As String = "NO PART"
    Private StationWaitingPickPS1 As Boolean = False
    Private StationWaitingScanPS1 As Boolean = False
    Private StationWaitingTorquePS1 As Boolean = False
    Private StationCompletePS1 As Boolean = False
    'Item ID

    Private StationScanItemIDPS1 As Long = 0
    ''' <summary>
    ''' Pallet stations start with torque-complete True, unlike the four assembly stations.
    ''' </summary>
    Private StationTorqueCompletePS1 As Boolean = True

    'Pallet station 2
    'Status Dont change
    Private StationFaultPS2 As Boolean = False
    Private StationStatusPS2 As String = "NO PART"
    Private StationWaitingPickPS2 As Boolean = False
    Private StationWaitingScanPS2 As Boolean = False
    Private StationWaitingTorquePS2 As Boolean = False
    Private StationCompletePS2 As Boolean = False
    'Item ID

    Private StationScanItemIDPS2 As Long = 0
    Private StationTorqueCompletePS2 As Boolean = True

#End Region

    'SERVER PC COMMUNICATION
    Dim communication As New ServerCommunication

    'Form Overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is disposed only on the Dispose(True) path and only when
            ' the designer created it, so the finalizer path never touches managed objects.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running base disposal in Finally means the form's own handle and resources are
            ' released even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
