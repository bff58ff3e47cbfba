Imports WagoModbusNet

''' <summary>IO form with WagoLive on, against the WAGO coupler stand-in (stubs/WagoCoupler).</summary>
Public Class WagoTests

    ''' <summary>
    ''' UDP port the coupler process listens on; Company Setup points the IO form at it, and the
    ''' tests' own Modbus clients connect to it directly.
    ''' </summary>
    Private Const CouplerPort As Integer = 15020

    <Fact>
    Public Sub WriteOutputSetsTheCoilOnTheCoupler()
        ' The coupler is started before WagoLive is turned on, and Finally turns WagoLive off
        ' before stopping the coupler.
        Dim coupler = StartCoupler()
        Try
            OpenIOWithWagoLive()
            Ui.Run(Sub() Forms.IO.WriteOutput("3", True))
            ' CouplerCoil reads the coil back over its own Modbus connection, so this checks the
            ' coupler's state rather than the form's.
            Assert.True(CouplerCoil(3))
            Ui.Run(Sub() Forms.IO.WriteOutput("3", False))
            Assert.False(CouplerCoil(3))
        Finally
            WagoLiveOff()
            StopCoupler(coupler)
        End Try
    End Sub

    <Fact>
    Public Sub ScanReadsCouplerCoilsIntoTheInputGrid()
        Dim coupler = StartCoupler()
        Try
            OpenIOWithWagoLive()
            Dim u As New ModbusMasterUdp
            u.Connect("127.0.0.1", CouplerPort)
            ' Coil 7 is set directly on the coupler, not through the form, so it can reach the
            ' input grid only through IO's scan.
            Assert.Equal(wmnError.no_error, u.WriteSingleCoil(0, 7, True).Value)
            u.Disconnect()
            ' An input beyond the 16 coils read comes first and keeps its value.
            Ui.Run(Sub()
                       Forms.IO.ReadInput("40")
                       Forms.IO.ReadInput("7")
                   End Sub)
            ' The scan runs on its own timer, so the input is polled for up to 5 units of time
            ' until it shows the coupler's value.
            Assert.True(Ui.WaitFor(Function() Forms.IO.ReadInput("7") = "True", 5))
        Finally
            WagoLiveOff()
            StopCoupler(coupler)
        End Try
    End Sub

    <Fact>
    Public Sub StoppedCouplerLogsWagoErrorsAndTheGridsKeepWorking()
        Dim coupler = StartCoupler()
        Try
            OpenIOWithWagoLive()
            ' Takes the highest existing LogError ID, or 0 when the table is empty, so the later
            ' queries count only errors logged during this test.
            Dim lastID = Db.Scalar("SELECT ISNULL(MAX(ID),0) FROM LogError")
            ' With the coupler stopped, the write that follows has nothing to reach, and the
            ' scan's reads fail too.
            StopCoupler(coupler)
            Ui.Run(Sub() Forms.IO.WriteOutput("4", True))
            Assert.True(Ui.WaitFor(Function() CLng(Db.Scalar("SELECT COUNT(*) FROM LogError WHERE ID > @p0 AND Category = 'Wago Read Error'", lastID)) > 0, 5))
            Ui.Run(Sub()
                       ' A port out of range cannot be connected to.
                       Forms.IO.txtWagoPort.Text = "99999"
                       Forms.IO.WriteOutput("5", True)
                       ' Puts the coupler's port back so later scans use it again.
                       Forms.IO.txtWagoPort.Text = CStr(CouplerPort)
                   End Sub)
            Dim categories = Db.Query("SELECT DISTINCT Category FROM LogError WHERE ID > @p0", lastID).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
            Assert.Contains("Wago Write Error", categories)
            Assert.Contains("Wago Read Error", categories)
            Assert.Contains("Wago Connect Error", categories)
            ' The output grid keeps the written values even though the coupler never received
            ' them.
            Assert.Equal({"True", "True"}, Ui.Get(Function() {Forms.IO.ReadOutput("4"), Forms.IO.ReadOutput("5")}))
            ' Wago errors leave the scan timer running.
            Assert.True(Ui.Get(Function() Forms.IO.tmrScan.Enabled))
        Finally
            WagoLiveOff()
            StopCoupler(coupler)
        End Try
    End Sub

    ' Turns WagoLive on in Company Setup, pointed at the coupler, then opens Production > Main,
    ' which opens IO. IO reads the Wago settings when it loads, so an open IO is closed first.
    Private Sub OpenIOWithWagoLive()
        LoginAs("admin", "admin")
        Ui.Run(Sub()
                   If Forms.IO.Visible Then Forms.IO.Close()
                   SaveWagoSetup(True, "127.0.0.1", CStr(CouplerPort))
                   Mdi.MainToolStripMenuItem.PerformClick()
                   ' Inputs that other tests' stations left come after this test's inputs.
                   Forms.IO.dgInputs.Rows.Clear()
               End Sub)
    End Sub

    ' Also closes IO and Main, so the next test opens both afresh, as Production > Main does.
    Private Sub WagoLiveOff()
        Ui.Run(Sub()
                   ' Saves WagoLive off with port 502, the usual Modbus port, so later tests start
                   ' with WagoLive off.
                   SaveWagoSetup(False, "127.0.0.1", "502")
                   Forms.IO.Close()
                   Forms.Main.Close()
               End Sub)
    End Sub

    Private Sub SaveWagoSetup(ByVal live As Boolean, ByVal ip As String, ByVal port As String)
        ' Company Setup is opened from the MDI menu and saved with its own Save button, then
        ' closed, as a user would do.
        Mdi.CompanySetupToolStripMenuItem.PerformClick()
        Dim f = Forms.CompanySetup
        f.chkWagoLive.Checked = live
        f.txtWagoIP.Text = ip
        f.txtWagoPort.Text = port
        f.btnSave.PerformClick()
        f.Close()
    End Sub

    Private Function CouplerCoil(ByVal address As UShort) As Boolean
        Dim u As New ModbusMasterUdp
        ' ReadCoils fills status; one coil is requested at address, so status(0) is that coil.
        Dim status() As Boolean = Nothing
        u.Connect("127.0.0.1", CouplerPort)
        Dim ret = u.ReadCoils(0, address, 1, status)
        u.Disconnect()
        ' Checking the result before indexing status makes a failed read report its Modbus error.
        Assert.Equal(wmnError.no_error, ret.Value)
        Return status(0)
    End Function

    Private Function StartCoupler() As Process
        ' Goes four folders up from the test assembly's folder, then into the coupler's Debug
        ' build output, so the coupler project must already be built.
        Dim dll = System.IO.Path.GetFullPath(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(WagoTests).Assembly.Location), "../../../../stubs/WagoCoupler/bin/Debug/net10.0/WagoCoupler.dll"))
        Dim p = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ " & CouplerPort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the coupler writes its first output line, so no test sends a request before
        ' that point.
        p.StandardOutput.ReadLine()
        Return p
    End Function

    Private Sub StopCoupler(ByVal p As Process)
        ' The stopped-coupler test has already stopped the process, so Finally may call this a
        ' second time.
        If p.HasExited Then Return
        p.Kill()
        ' Waiting for exit lets the next test start a new coupler on the same port.
        p.WaitForExit()
    End Sub

End Class
