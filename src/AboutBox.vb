''' <summary>
''' Help > About: the program's title, version, copyright and description from the assembly.
''' </summary>
Public Class AboutBox
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInfo As New Label
    Friend WithEvents btnOK As New Button

    Public Sub New()
        Me.Text = "About " & My.Application.Info.Title
        Me.ClientSize = New Size(360, 170)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        lblInfo.SetBounds(12, 12, 336, 110)
        lblInfo.Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString & vbCrLf & _
            My.Application.Info.Copyright & vbCrLf & vbCrLf & My.Application.Info.Description
        btnOK.SetBounds(273, 135, 75, 23)
        btnOK.Text = "OK"
        Me.Controls.Add(lblInfo)
        Me.Controls.Add(btnOK)
        Me.AcceptButton = btnOK
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
