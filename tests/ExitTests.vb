''' <summary>
''' File > Exit ends the whole process, so it runs in a child process: this test assembly started
''' as a program, which logs in and clicks Exit.
''' </summary>
Public Class ExitTests

    <Fact>
    Public Sub FileExitEndsTheProgram()
        Dim child = Process.Start(New ProcessStartInfo("mono", """" & GetType(ExitTests).Assembly.Location & """ exit") With {.UseShellExecute = False})
        Assert.True(child.WaitForExit(60000))
        Assert.Equal(0, child.ExitCode)
    End Sub

End Class

Friend Module ExitProgram

    Function Main(ByVal args() As String) As Integer
        LoginAs("admin", "admin")
        If Not Ui.Get(Function() Mdi.MenuStrip.Enabled) Then Return 2
        Ui.Run(Sub() Mdi.ExitToolStripMenuItem.PerformClick())
        Threading.Thread.Sleep(30000)
        Return 1
    End Function

End Module
