Imports System.Data.SqlClient
Public Class Login
    ''' <summary>
    ''' Set by CheckUserName when the query throws, so callers can skip the invalid-login warning
    ''' after the database error has already been shown.
    ''' </summary>
    Private DBError As Boolean = False
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnLogin.Click
        ' On a match, the main form's menu is enabled, and the user name is recorded and shown in
        ' its status label before this form closes.
        If CheckUserName(Me.txtUserName.Text, txtPassword.Text) = True Then
            MDI.MenuStrip.Enabled = True
            MDI.CURRENTUSER = txtUserName.Text
            MDI.ToolStripStatusLabel.Text = txtUserName.Text
            MDI.MenuStrip.Enabled = True
            ' An empty workstation setting does not block login; it only produces a warning.
            If My.Settings.WorkstationName = "" Then
                MsgBox("Workstation Settings have not been configured on this machine.")
            End If
            Me.Close()
        ElseIf Not DBError Then
            MessageBox.Show("Invalid User Name or Password. Please try again.", "Invalid Login", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' On a wrong name or password the form stays open, and focus goes back to the password
            ' box for another try.
            txtPassword.Select()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' Closing the form and then calling End stops the whole application, so cancelling never
        ' reaches the main form.
        Me.Close()
        End
    End Sub
    Private Function CheckUserName(ByVal Username As String, ByVal Password As String) As Boolean
        Dim command As New SqlCommand 
        ' Reset on each call so an earlier failure does not suppress a later invalid-login
        ' message.
        DBError = False
        Try
            command.CommandText = "SELECT ISNULL(ID,0) FROM [User] WHERE [UserName] = @UserName AND [Password] = @Password"
            command.Parameters.Add(New SqlParameter("@UserName", SqlDbType.VarChar)).Value = Username
            command.Parameters.Add(New SqlParameter("@Password", SqlDbType.VarChar)).Value = Password
            command.Connection = MDI.DBConn

            OpenDBConnection()
            ' Only a value above zero counts as a match, and that value is stored as the current
            ' user ID.
            Dim value As Integer = GetValue(command.ExecuteScalar)
            If value > 0 Then
                MDI.CURRENTUSERID = value
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            DBError = True
            MessageBox.Show("Error connecting to Database. Check network connection and try again." & vbCrLf & ex.Message, "Error Connecting To DB", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Finally
            ' Finally runs after each Return, so the connection is closed and the command disposed
            ' on success, no match and error alike.
            CloseDBConnection()
            command.Dispose()
        End Try
    End Function

    Private Sub Login_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DoubleClick

    End Sub

    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        'Default log in after 5 seconds.
        Timer1.Interval = 5000
        ' The first tick fires after 5000 ms, which is five seconds, and attempts the default
        ' login.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs the same check as the login button, but on success also opens the viewer, maximized
    ''' inside MDI.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick

        'Default log in.

        txtUserName.Text = "WI"
        txtPassword.Text = "WI"

        If CheckUserName(Me.txtUserName.Text, txtPassword.Text) = True Then
            MDI.MenuStrip.Enabled = True
            MDI.CURRENTUSER = txtUserName.Text
            MDI.ToolStripStatusLabel.Text = txtUserName.Text

            ' Load Work Instruction Screen on Login 
            If ValidatePermission("Work Instruction Viewer") = True Then
                WorkInstructionViewer.MdiParent = MDI
                WorkInstructionViewer.Show()
                WorkInstructionViewer.WindowState = FormWindowState.Maximized
            Else
                MessageBox.Show("You do not have permission to view this screen or report.", "Permission Denied", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            Me.Close()
        ElseIf Not DBError Then
            MessageBox.Show("Invalid User Name or Password. Please try again.", "Invalid Login", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPassword.Select()

        End If

    End Sub

    Private Sub txtUserName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtUserName.TextChanged
        ' Any change to the user name stops the timer, including the tick's own assignment, so
        ' typing cancels the default login.
        Timer1.Enabled = False
    End Sub
End Class
