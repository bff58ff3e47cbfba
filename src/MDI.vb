''' <summary>
''' Acts as the container window of the application: on load it disables its menu, gives two SQL
''' connections the DBConnection setting, calls LoadCompanySetup and opens Login as a child. Its
''' public fields hold connection objects, user and company details, WAGO device settings and
''' network settings, reachable from other forms through this form's default instance. Each menu
''' handler other than Update, About and Exit passes a fixed screen name to ValidatePermission and
''' opens that form's default instance as an MDI child only when it returns True, otherwise it shows
''' the same Permission Denied box. The Update item runs a ClickOnce check-and-install sequence.
''' </summary>
Public Class MDI

    ''' <summary>
    ''' Every connection object exists as soon as the form is built, but only DBConn and DBConn2
    ''' receive a connection string in this class, and none of them is opened here.
    ''' </summary>
    Public DBConn As New SqlClient.SqlConnection
    Public DBConn2 As New SqlClient.SqlConnection
    Public DBConn3 As New SqlClient.SqlConnection
    Public DBConn4 As New SqlClient.SqlConnection
    Public DBConn5 As New SqlClient.SqlConnection
    Public DBConn6 As New SqlClient.SqlConnection
    Public DBConn9 As New SqlClient.SqlConnection
    Public DBConn10 As New SqlClient.SqlConnection
    Public DBConnectionString As String = ""

    ''' <summary>
    ''' Session, company and WAGO values are only declared here; this class assigns none of them, so
    ''' they stay Nothing or False until other code fills them.
    ''' </summary>
    Public CURRENTUSER As String
    Public CURRENTUSERID As String
    Public COMPANYNAME1 As String
    Public COMPANYADDRESS1 As String
    Public COMPANYADDRESS2 As String
    Public COMPANYCITY As String
    Public COMPANYSTATE As String
    Public COMPANYZIP As String
    Public COMPANYPHONE As String
    Public COMPANYFAX As String
    Public COMPANYEMAIL As String
    Public COMPANYWEBSITE As String
    Public COMPANYEMAILHOST As String
    Public COMPANYEMAILUSER As String
    Public COMPANYEMAILPASSWORD As String
    Public WAGOLIVE As Boolean
    Public WAGOIP As String
    Public WAGOPORT As String
    Public WAGOUNITID As String
    Public WAGOSCANINTERVAL As String
    Public WAGOREADLENGTH As String
    ''' <summary>
    ''' Initializer defaults that hold until other code assigns these fields; this class never
    ''' changes them.
    ''' </summary>
    Public OUTPUTPULSELENGTH As Long = 2
    Public SUPERVISORPASSWORD As String
    Public REQUIREOPERATORBADGEWI As Boolean = False
    Public LABELPRINTQTYTHRESHOLD As Long = 0
    ''' <summary>
    ''' The loopback address and ports 65000 and 65001 are starting values only; a client scan
    ''' interval of 500 applies until it is reassigned elsewhere.
    ''' </summary>
    Public SERVERLISTENINGIPAddress As String = "127.0.0.1"
    Public SERVERLISTENINGPORT As Integer = 65000
    Public CLIENTLISTENINGPORT As Integer = 65001
    Public CLIENTSCANINTERVAL As Integer = 500


    Public FINALSTATIONTESTPASSINPUTADDRESS As String
    Public FINALSTATIONCARTSENSORINPUTADDRESS As String
    Public FINALSTATIONCARTSTOPOUTPUTADDRESS As String

    Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The menu starts disabled, and nothing in this class turns it back on, so none of the
        ' menu handlers below can fire until other code enables it.
        MenuStrip.Enabled = False
        ' Both connections read the same setting, so they point at the same database.
        DBConn.ConnectionString = My.Settings("DBConnection")
        DBConn2.ConnectionString = My.Settings("DBConnection")

        ' The connection strings are assigned before this call, so any use of DBConn or DBConn2
        ' inside LoadCompanySetup already sees them configured.
        Call LoadCompanySetup()

        ' MdiParent must be set before Show so the form opens inside this window rather than as a
        ' separate top-level window.
        Login.MdiParent = Me
        Login.Show()

    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        Call InstallUpdateSyncWithInfo()
    End Sub

    ''' <summary>
    ''' Checks the ClickOnce server for a newer version, asks the user unless the update is
    ''' mandatory, then installs it and restarts; every failure ends with a message box and a plain
    ''' return, so no exception leaves this method.
    ''' </summary>
    Private Sub InstallUpdateSyncWithInfo()
        Dim info As System.Deployment.Application.UpdateCheckInfo = Nothing
        ' When the application was not installed through ClickOnce the whole block is skipped and
        ' the method returns without any message, not even "No update".
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            Dim ad As System.Deployment.Application.ApplicationDeployment = System.Deployment.Application.ApplicationDeployment.CurrentDeployment
            Try
                ' A download failure or an InvalidOperationException ends the method here, so info
                ' is only read after a successful check.
                info = ad.CheckForDetailedUpdate()
            Catch dde As System.Deployment.Application.DeploymentDownloadException
                MessageBox.Show("The new version of the application cannot be downloaded at this time. " & ControlChars.Lf & ControlChars.Lf & "Please check your network connection, or try again later. Error: " & dde.Message)
                Return
            Catch ioe As InvalidOperationException
                MessageBox.Show("This application cannot be updated. It is likely not a ClickOnce application. Error: " & ioe.Message)
                Return
            End Try

            ' UpdateAvailable False leads straight to the "No update" message; nothing is
            ' downloaded.
            If info.UpdateAvailable Then
                Dim doUpdate As Boolean = True

                ' Example: an optional update with the user pressing Cancel sets doUpdate to
                ' False, so nothing is installed and no further message appears; a required update
                ' skips the question and keeps doUpdate True.
                If Not info.IsUpdateRequired Then
                    Dim dr As DialogResult = MessageBox.Show("An update is available. Would you like to update the application now?", "Update Available", MessageBoxButtons.OKCancel)
                    If Not (System.Windows.Forms.DialogResult.OK = dr) Then
                        doUpdate = False
                    End If
                Else
                    ' Display a message that the app MUST reboot. Display the minimum required version.
                    MessageBox.Show("This application has detected a mandatory update from your current " & "version to version " & info.MinimumRequiredVersion.ToString() & ". The application will now install the update and restart.", "Update Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                If doUpdate Then
                    Try
                        ' Update downloads and installs synchronously, so the restart below only
                        ' runs once installation has finished; a download failure shows a message
                        ' instead of restarting.
                        ad.Update()
                        MessageBox.Show("The application has been upgraded, and will now restart.")
                        ' Restart closes this instance and starts the newly installed version.
                        Application.Restart()
                    Catch dde As System.Deployment.Application.DeploymentDownloadException
                        MessageBox.Show("Cannot install the latest version of the application. " & ControlChars.Lf & ControlChars.Lf & "Please check your network connection, or try again later.")
                        Return
                    End Try
                End If
            Else
                MessageBox.Show("No update avaliable.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, so no form Closing or Closed events are raised and open
    ''' connections are not closed by form code.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' AboutBox refers to the form's default instance, so repeated clicks reuse the same window
        ' instead of creating new ones.
        AboutBox.MdiParent = Me
        AboutBox.Show()
    End Sub

    Private Sub CompanySetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanySetupToolStripMenuItem.Click
        ' The string passed is the screen name ValidatePermission is asked about; the form is
        ' opened only when it returns True.
        If ValidatePermission("Company Setup") = True Then
            CompanySetup.MdiParent = Me
            CompanySetup.Show()
            ' Setting Normal after Show restores the reused default instance if the user had
            ' earlier minimised or maximised it.
            CompanySetup.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub UserEntryEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserEntryEditToolStripMenuItem.Click

        If ValidatePermission("User Entry/Edit") = True Then
            UserEntryEdit.MdiParent = Me
            UserEntryEdit.Show()
            UserEntryEdit.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub WorkstationSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkstationSetupToolStripMenuItem.Click
        If ValidatePermission("Workstation Setup") = True Then
            WorkstationSetup.MdiParent = Me
            WorkstationSetup.Show()
            WorkstationSetup.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub PartEntryEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartEntryEditToolStripMenuItem.Click
        If ValidatePermission("Part Entry/Edit") = True Then
            PartEntryEdit.MdiParent = Me
            PartEntryEdit.Show()
            PartEntryEdit.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub WorkInstructionViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkInstructionViewerToolStripMenuItem.Click
        If ValidatePermission("Work Instruction Viewer") = True Then
            WorkInstructionViewer.MdiParent = Me
            WorkInstructionViewer.Show()
            ' This viewer is the only screen here opened maximised rather than Normal.
            WorkInstructionViewer.WindowState = FormWindowState.Maximized
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub TestInstructionsEntryEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestInstructionsEntryEditToolStripMenuItem.Click
        If ValidatePermission("Test Instructions Entry/Edit") = True Then
            TestInstructionEntryEdit.MdiParent = Me
            TestInstructionEntryEdit.Show()
            TestInstructionEntryEdit.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub MainToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainToolStripMenuItem.Click
        ' One permission name controls two forms, so a user allowed "Production - Main" gets both.
        If ValidatePermission("Production - Main") = True Then

            ' IO is shown before Main, so Main is the child activated last and ends up in front.
            IO.MdiParent = Me
            IO.Show()
            IO.WindowState = FormWindowState.Normal
            Main.MdiParent = Me
            Main.Show()
            Main.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub ItemEntryEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemEntryEditToolStripMenuItem.Click
        If ValidatePermission("Item Entry/Edit") = True Then
            ItemEntryEdit.MdiParent = Me
            ItemEntryEdit.Show()
            ItemEntryEdit.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub StationEntryEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationEntryEditToolStripMenuItem.Click
        If ValidatePermission("Station Entry/Edit") = True Then
            StationEntryEdit.MdiParent = Me
            StationEntryEdit.Show()
            StationEntryEdit.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same permission check and show pattern as the other screen items, under the name
    ''' "Label Format Edit".
    ''' </summary>
    Private Sub LabelFormatEditToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelFormatEditToolStripMenuItem.Click
        If ValidatePermission("Label Format Edit") = True Then
            LabelFormatEntryEdit.MdiParent = Me
            LabelFormatEntryEdit.Show()
            LabelFormatEntryEdit.WindowState = FormWindowState.Normal
        Else
            MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
