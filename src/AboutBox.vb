''' <summary>
''' Help > About: the program's title, version, copyright and description from the assembly.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lblInfo.Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString & vbCrLf & _
            My.Application.Info.Copyright & vbCrLf & vbCrLf & My.Application.Info.Description
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
