''' <summary>
''' Dialog that compares the typed password with SUPERVISORPASSWORD on the default MDI form
''' instance, closing with OK on a match or Cancel when dismissed.
''' </summary>
Public Class SupervisorPassword

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If txtPassword.Text = My.Forms.MDI.SUPERVISORPASSWORD Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' On a mismatch, DialogResult stays unset, so the dialog stays open for any number of
            ' retries.
            txtPassword.Text = ""
            lblError.Text = "Invalid Password"
            txtPassword.Focus()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SupervisorPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPassword.Focus()
    End Sub
End Class
