' Drives pick-to-light assembly stations on the main form. Each part or badge scan goes to
' ProcessScanStation, and each item scan is matched against a row of the station grid.
' CheckStationStatusAS1 then turns the grid's colours and the torque flag into a single station
' status. In the grid, column 9 YES marks a pick whose light address is in column 12, column 10
' YES marks a required scan, and a green back colour on either cell means that step is done.
' Outputs are driven through IO.WriteOutput on addresses held in text boxes, and supervisor-gated
' buttons clear faults, toggle the cart stop, force accept or reject, and reset totals. The
' station 2 region repeats the part scan, fault reset, item scan and clear steps with its own
' controls and flags.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches off every light still waiting for a pick, except the row at RowToExclude, and
    ''' records each switched-off address in dg2 so TurnOnPTLTemp can restore exactly those lights.
    ''' dg2 is rebuilt as a one-column list on every call, so an earlier record not yet restored is
    ''' lost. Passing -1 as RowToExclude matches no row, since row indexes start at 0.
    ''' </summary>
    Private Sub TurnOffPTLTemp(ByRef dg1 As DataGridView, ByRef dg2 As DataGridView, ByVal RowToExclude As Long)
        dg2.Rows.Clear()
        dg2.ColumnCount = 1
        dg2.Columns(0).HeaderText = "Address"

        For i = 0 To dg1.RowCount - 1
            ' A green cell 9 means that pick is already done, so its light is left alone. VB And
            ' evaluates all three operands before combining them.
            If dg1.Rows(i).Cells(9).Value = "YES" And dg1.Rows(i).Cells(9).Style.BackColor <> Color.Green And i <> RowToExclude Then
                Dim x As Long = dg2.Rows.Add()
                dg2.Rows(x).Cells(0).Value = dg1.Rows(i).Cells(12).Value 'Address
                IO.WriteOutput(dg1.Rows(i).Cells(12).Value, False, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restores the lights recorded by TurnOffPTLTemp by writing True to each stored address, then
    ''' empties the list. The clear must come after the loop, since clearing first would leave
    ''' nothing to switch back on. An empty grid writes nothing.
    ''' </summary>
    Private Sub TurnOnPTLTemp(ByRef dg As DataGridView)
        For i = 0 To dg.RowCount - 1
            IO.WriteOutput(dg.Rows(i).Cells(0).Value, True, False)
        Next
        dg.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Switches off every light still waiting for a pick without recording the addresses, so
    ''' nothing can be restored afterwards. It runs before a forced accept or reject ends the part.
    ''' </summary>
    Private Sub TurnOffPTL(ByRef dg As DataGridView)
        For i = 0 To dg.RowCount - 1
            If dg.Rows(i).Cells(9).Value = "YES" And dg.Rows(i).Cells(9).Style.BackColor <> Color.Green Then
                IO.WriteOutput(dg.Rows(i).Cells(12).Value, False, False)
            End If
        Next
    End Sub

#Region "Assembly Station 1"
    ''' <summary>
    ''' Any key other than Enter is ignored, and Enter in either the barcode or the badge box runs
    ''' the same scan processing.
    ''' </summary>
    Private Sub txtScanBarcodeAS1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanBarcodeAS1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessPartScanAS1()
    End Sub

    Private Sub txtScanBadgeAS1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanBadgeAS1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessPartScanAS1()
    End Sub

    ''' <summary>
    ''' ProcessScanStation receives this station's grid, both scan boxes, the PTL inputs grid, the
    ''' part fields and the three torque job output boxes. It returns an empty string when there is
    ''' no fault, or the fault text otherwise.
    ''' </summary>
    Private Sub ProcessPartScanAS1()
        Dim CurrentFault As String = ProcessScanStation(txtStationIDAS1.Text,
                          dgAS1,
                          txtScanBarcodeAS1,
                          txtScanBadgeAS1,
                          dgStationPTLInputsAS1,
                          txtProductionIDAS1,
                          txtSAPNumberAS1,
                          txtLessFinishAS1,
                          txtFinishAS1,
                          txtColorCodeAS1,
                          txtColorAS1,
                          txtTorqueJobOutput1AS1,
                          txtTorqueJobOutput2AS1,
                          txtTorqueJobOutput3AS1)

        Select Case CurrentFault
            ' An empty result leaves StationFaultAS1 as it was, so an earlier fault stays set
            ' until the fault reset button clears it.
            Case ""

            ' Any non-empty text is a fault: the fault output is switched on and the returned text
            ' becomes the station status.
            Case Else
                StationFaultAS1 = True
                IO.WriteOutput(txtFaultAddressAS1.Text, StationFaultAS1, False)
                StationStatusAS1 = CurrentFault
        End Select
    End Sub

    ''' <summary>
    ''' The fault flag and its output are cleared only after the supervisor dialog returns OK. The
    ''' status is then recomputed from the grid, replacing the old fault text with where the part
    ''' actually stands.
    ''' </summary>
    Private Sub btnFaultResetAS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFaultResetAS1.Click
        Dim SupPass As New SupervisorPassword
        If SupPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            StationFaultAS1 = False
            IO.WriteOutput(txtFaultAddressAS1.Text, StationFaultAS1, False)
            CheckStationStatusAS1()
        End If
    End Sub

    Private Sub txtScanItemAS1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanItemAS1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessItemScanAS1()
    End Sub

    ''' <summary>
    ''' ProcessItemScan decides whether the scanned item is accepted. On success, the grid row whose
    ''' column 0 equals StationScanItemIDAS1 is the one updated.
    ''' </summary>
    Private Sub ProcessItemScanAS1()
        If ProcessItemScan(txtStationIDAS1.Text,
                            txtScanItemAS1,
                            StationScanItemIDAS1,
                            txtProductionIDAS1.Text) Then

            '******************************************cell index changes based upon how many parts are on pallet*********************************************************
            For i = 0 To dgAS1.RowCount - 1
                ' Because of the Exit For below, only the first matching row is updated. If no row
                ' matches, no row changes, but the success steps after the loop still run.
                If dgAS1.Rows(i).Cells(0).Value = StationScanItemIDAS1 Then
                    ' Column 15 is set True and column 10 painted green; that green cell is what
                    ' CheckStationStatusAS1 reads as the scan being done.
                    dgAS1.Rows(i).Cells(15).Value = True
                    dgAS1.Rows(i).Cells(10).Style.BackColor = Color.Green

                    ' The flags in columns 16 and 17 choose which column stores the scanned text
                    ' and which item argument of SaveProductionDetail_Scan carries it. With
                    ' neither flag set, the scan goes to column 18 and the first item argument.
                    ' Column 13 is passed in and overwritten with the returned value, so the next
                    ' save for this row sends back what the previous one returned.
                    If dgAS1.Rows(i).Cells(16).Value = True Then
                        dgAS1.Rows(i).Cells(19).Value = txtScanItemAS1.Text
                        dgAS1.Rows(i).Cells(13).Value = MainMod.SaveProductionDetail_Scan(txtProductionIDAS1.Text, dgAS1.Rows(i).Cells(13).Value, txtStationIDAS1.Text, dgAS1.Rows(i).Cells(7).Value, "", txtScanItemAS1.Text, "", MDI.CURRENTUSER)  'Part Included, missing
                    ElseIf dgAS1.Rows(i).Cells(17).Value = True Then
                        dgAS1.Rows(i).Cells(20).Value = txtScanItemAS1.Text
                        dgAS1.Rows(i).Cells(13).Value = MainMod.SaveProductionDetail_Scan(txtProductionIDAS1.Text, dgAS1.Rows(i).Cells(13).Value, txtStationIDAS1.Text, dgAS1.Rows(i).Cells(7).Value, "", "", txtScanItemAS1.Text, MDI.CURRENTUSER) 'Substitute Included
                    Else    'Extra Included
                        dgAS1.Rows(i).Cells(18).Value = txtScanItemAS1.Text
                        dgAS1.Rows(i).Cells(13).Value = MainMod.SaveProductionDetail_Scan(txtProductionIDAS1.Text, dgAS1.Rows(i).Cells(13).Value, txtStationIDAS1.Text, dgAS1.Rows(i).Cells(7).Value, txtScanItemAS1.Text, "", "", MDI.CURRENTUSER)
                    End If
                    txtScanItemAS1.Text = ""
                    Exit For
                End If
            Next
            '******************************************************************************************************************************************************************

            StationFaultAS1 = False
            ' Refresh repaints the new green cell. The lights recorded in dgPTLLightsTempAS1 are
            ' then switched back on before the status is recomputed.
            dgAS1.Refresh()
            TurnOnPTLTemp(dgPTLLightsTempAS1)
            CheckStationStatusAS1()
        Else
            ' A rejected scan raises the fault output and leaves the grid, the temporary light
            ' list and the waiting flags as they were. The box is cleared and refocused for
            ' another try.
            StationFaultAS1 = True
            StationStatusAS1 = "WRONG PART SCANNED"
            IO.WriteOutput(txtFaultAddressAS1.Text, StationFaultAS1, False)
            txtScanItemAS1.Text = ""
            txtScanItemAS1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Empties the part fields and the station grid only. Fault, status and torque flags and the
    ''' torque job output boxes keep their values.
    ''' </summary>
    Private Sub ClearPartAS1()
        txtProductionIDAS1.Text = ""
        txtSAPNumberAS1.Text = ""
        txtLessFinishAS1.Text = ""
        txtFinishAS1.Text = ""
        txtColorCodeAS1.Text = ""
        txtColorAS1.Text = ""
        dgAS1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' With a production ID present, the row loop sets WaitingPick or WaitingScan. Neither flag is
    ''' reset inside the loop, so a single pending row keeps the station from being ready. Status
    ''' priority is then scan, pick, torques, complete. Example: one row has a green column 9 but
    ''' column 10 is YES and not green, while another row has column 9 YES and not green. Both flags
    ''' are set and the status is WAITING SCAN.
    ''' </summary>
    Private Sub CheckStationStatusAS1()
        Dim WaitingPick As Boolean = False
        Dim WaitingScan As Boolean = False
        Dim StationReady As Boolean = True

        If txtProductionIDAS1.Text <> "" Then
            For i = 0 To dgAS1.RowCount - 1
                If dgAS1.Rows(i).Cells(9).Value = "YES" And Not dgAS1.Rows(i).Cells(9).Style.BackColor = Color.Green Then 'column numbers change depending upon parts on pallet
                    WaitingPick = True
                ElseIf dgAS1.Rows(i).Cells(9).Value = "YES" And dgAS1.Rows(i).Cells(9).Style.BackColor = Color.Green Then
                    If dgAS1.Rows(i).Cells(10).Value = "YES" And Not dgAS1.Rows(i).Cells(10).Style.BackColor = Color.Green Then 'column numbers change depending upon parts on pallet
                        WaitingScan = True
                    End If
                End If

                If WaitingPick Or WaitingScan Then StationReady = False
            Next

            ' The torque pass input is read only when nothing is waiting. On a pass,
            ' CheckTorqueSequenceAS1 sets the flag and calls this method again; the inner call
            ' skips this block because the flag is now true. The recursion therefore stops after
            ' one level, and the outer call returns instead of repeating the final steps.
            If StationReady And Not StationTorqueCompleteAS1 Then
                CheckTorqueSequenceAS1()
                ' A pass has already run the status check again, which finished the part.
                If StationTorqueCompleteAS1 Then Exit Sub
            End If
            If Not StationTorqueCompleteAS1 Then StationReady = False

            ' Only the waiting-scan state moves focus to the item scan box.
            If WaitingScan Then
                StationStatusAS1 = "WAITING SCAN"
                StationWaitingPickAS1 = False
                StationWaitingScanAS1 = True
                StationWaitingTorqueAS1 = False
                StationCompleteAS1 = False
                txtScanItemAS1.Focus()
            ElseIf WaitingPick Then
                StationStatusAS1 = "WAITING PICK"
                StationWaitingPickAS1 = True
                StationWaitingScanAS1 = False
                StationWaitingTorqueAS1 = False
                StationCompleteAS1 = False
            ElseIf Not StationTorqueCompleteAS1 Then
                StationStatusAS1 = "WAITING TORQUES"
                StationWaitingPickAS1 = False
                StationWaitingScanAS1 = False
                StationWaitingTorqueAS1 = True
                StationCompleteAS1 = False

            ElseIf StationReady Then
                ' The part is finished: the cart release output is written False, production is
                ' saved and the part is counted as good. Nothing here records that this was done,
                ' so each call that reaches this branch repeats the write, the save and the count.
                StationStatusAS1 = "PART COMPLETE"
                StationWaitingPickAS1 = False
                StationWaitingScanAS1 = False
                StationWaitingTorqueAS1 = False
                StationCompleteAS1 = True

                IO.WriteOutput(txtCartReleaseAddressAS1.Text, False, False)
                MainMod.SaveProduction(txtProductionIDAS1.Text, txtStationIDAS1.Text, True, False, StationTorqueCompleteAS1, MDI.CURRENTUSER, False)
                AddPartToTotalGrid(dgTotalsAS1, txtSAPNumberAS1.Text, True)
            End If
        Else
            ' Only this branch calls UpdateStationDisplay. With no production ID, the station
            ' flags keep their last values.
            StationStatusAS1 = "NO PART"
            UpdateStationDisplay()
        End If
    End Sub

    ''' <summary>
    ''' A torque job starts only when at least one of the three job output boxes has text. All three
    ''' addresses are then written, empty ones included, before the start output is written True.
    ''' With all three boxes empty, the torque step counts as complete at once, so the status never
    ''' waits for torques on such a part.
    ''' </summary>
    Private Sub InitiateTorqueSequenceAS1()
        If txtTorqueJobOutput1AS1.Text <> "" Or txtTorqueJobOutput2AS1.Text <> "" Or txtTorqueJobOutput3AS1.Text <> "" Then
            StationTorqueCompleteAS1 = False
            IO.WriteOutput(txtTorqueJobAddress1AS1.Text, txtTorqueJobOutput1AS1.Text, False)
            IO.WriteOutput(txtTorqueJobAddress2AS1.Text, txtTorqueJobOutput2AS1.Text, False)
            IO.WriteOutput(txtTorqueJobAddress3AS1.Text, txtTorqueJobOutput3AS1.Text, False)
            IO.WriteOutput(txtTorqueJobStartAddressAS1.Text, True, True)
        Else
            StationTorqueCompleteAS1 = True
        End If
    End Sub

    Private Sub CheckTorqueSequenceAS1()
        ' The pass input is read once per call, with no waiting or retry. A pass that has not
        ' arrived yet leaves the flag false until a later status check reads it again.
        Dim TorquePass As Boolean = IO.ReadInput(txtTorqueJobPassAddressAS1.Text)

        If TorquePass Then
            StationTorqueCompleteAS1 = True
            CheckStationStatusAS1()
        Else
            StationTorqueCompleteAS1 = False
            'Do nothing
        End If
    End Sub

    Private Sub btnReleaseCarriageAS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReleaseCarriageAS1.Click
        Dim SupPass As New SupervisorPassword
        If SupPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The button text holds the cart stop state: "Open Cart Stop" writes False and
            ' relabels the button, any other text writes True. Part completion, accept and reject
            ' write False to the same address without changing this text, so the label reflects
            ' only this button's last action.
            If btnReleaseCarriageAS1.Text = "Open Cart Stop" Then
                IO.WriteOutput(txtCartReleaseAddressAS1.Text, False, False)
                btnReleaseCarriageAS1.Text = "Close Cart Stop"
            Else
                IO.WriteOutput(txtCartReleaseAddressAS1.Text, True, False)
                btnReleaseCarriageAS1.Text = "Open Cart Stop"
            End If
        End If
    End Sub

    ''' <summary>
    ''' A supervisor-forced finish needs an OK from the dialog and a loaded part. It switches off
    ''' pending pick lights, saves with the last argument True and counts the part as good. Unlike
    ''' the normal completion path, it leaves StationCompleteAS1 unchanged.
    ''' </summary>
    Private Sub btnAcceptPartAS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptPartAS1.Click
        Dim SupPass As New SupervisorPassword
        If SupPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        If txtProductionIDAS1.Text = "" Then Exit Sub

        TurnOffPTL(dgAS1)

        StationStatusAS1 = "PART ACCEPT"
        StationWaitingPickAS1 = False
        StationWaitingScanAS1 = False
        StationWaitingTorqueAS1 = False

        MainMod.SaveProduction(txtProductionIDAS1.Text, txtStationIDAS1.Text, True, False, StationTorqueCompleteAS1, MDI.CURRENTUSER, True)

        IO.WriteOutput(txtCartReleaseAddressAS1.Text, False, False)
        AddPartToTotalGrid(dgTotalsAS1, txtSAPNumberAS1.Text, True)
    End Sub

    ''' <summary>
    ''' Works like accept, but the save passes False then True for the two result arguments and
    ''' False as the last one. AddPartToTotalGrid also gets False instead of True.
    ''' </summary>
    Private Sub btnRejectPartAS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRejectPartAS1.Click
        Dim SupPass As New SupervisorPassword
        If SupPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        If txtProductionIDAS1.Text = "" Then Exit Sub

        TurnOffPTL(dgAS1)

        StationStatusAS1 = "PART REJECT"
        StationWaitingPickAS1 = False
        StationWaitingScanAS1 = False
        StationWaitingTorqueAS1 = False

        MainMod.SaveProduction(txtProductionIDAS1.Text, txtStationIDAS1.Text, False, True, StationTorqueCompleteAS1, MDI.CURRENTUSER, False)

        IO.WriteOutput(txtCartReleaseAddressAS1.Text, False, False)
        AddPartToTotalGrid(dgTotalsAS1, txtSAPNumberAS1.Text, False)
    End Sub

    ''' <summary>
    ''' Totals are reset only after a supervisor OK; a cancelled dialog leaves them untouched.
    ''' </summary>
    Private Sub btnResetTotalsAS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetTotalsAS1.Click
        Dim SupPass As New SupervisorPassword
        If SupPass.ShowDialog() = Windows.Forms.DialogResult.OK Then ResetPartTotalGrid(dgTotalsAS1)
    End Sub
#End Region

#Region "Assembly Station 2"
    ''' <summary>
    ''' The station 2 handlers mirror station 1 step for step, using the AS2 controls, flags, grid
    ''' and output addresses.
    ''' </summary>
    Private Sub txtScanBarcodeAS2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanBarcodeAS2.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessPartScanAS2()
    End Sub

    Private Sub txtScanBadgeAS2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanBadgeAS2.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessPartScanAS2()
    End Sub

    ''' <summary>
    ''' As at station 1, an empty result means no fault; any other text sets StationFaultAS2, its
    ''' fault output and the station 2 status.
    ''' </summary>
    Private Sub ProcessPartScanAS2()
        Dim CurrentFault As String = ProcessScanStation(txtStationIDAS2.Text,
                          dgAS2,
                          txtScanBarcodeAS2,
                          txtScanBadgeAS2,
                          dgStationPTLInputsAS2,
                          txtProductionIDAS2,
                          txtSAPNumberAS2,
                          txtLessFinishAS2,
                          txtFinishAS2,
                          txtColorCodeAS2,
                          txtColorAS2,
                          txtTorqueJobOutput1AS2,
                          txtTorqueJobOutput2AS2,
                          txtTorqueJobOutput3AS2)

        Select Case CurrentFault
            Case ""

            Case Else
                StationFaultAS2 = True
                IO.WriteOutput(txtFaultAddressAS2.Text, StationFaultAS2, False)
                StationStatusAS2 = CurrentFault
        End Select
    End Sub

    ''' <summary>
    ''' A supervisor OK clears the station 2 fault flag and output, then recomputes its status.
    ''' </summary>
    Private Sub btnFaultResetAS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFaultResetAS2.Click
        Dim SupPass As New SupervisorPassword
        If SupPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            StationFaultAS2 = False
            IO.WriteOutput(txtFaultAddressAS2.Text, StationFaultAS2, False)
            CheckStationStatusAS2()
        End If
    End Sub

    Private Sub txtScanItemAS2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanItemAS2.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ProcessItemScanAS2()
    End Sub

    ''' <summary>
    ''' Uses the same row matching as station 1. The first row whose column 0 equals
    ''' StationScanItemIDAS2 gets column 15 set and column 10 painted green, and its scan is stored
    ''' in the column chosen by the flags in 16 and 17.
    ''' </summary>
    Private Sub ProcessItemScanAS2()
        If ProcessItemScan(txtStationIDAS2.Text,
                            txtScanItemAS2,
                            StationScanItemIDAS2,
                            txtProductionIDAS2.Text) Then

            '******************************************cell index changes based upon how many parts are on pallet*********************************************************
            For i = 0 To dgAS2.RowCount - 1
                If dgAS2.Rows(i).Cells(0).Value = StationScanItemIDAS2 Then
                    dgAS2.Rows(i).Cells(15).Value = True
                    dgAS2.Rows(i).Cells(10).Style.BackColor = Color.Green

                    If dgAS2.Rows(i).Cells(16).Value = True Then
                        dgAS2.Rows(i).Cells(19).Value = txtScanItemAS2.Text
                        dgAS2.Rows(i).Cells(13).Value = MainMod.SaveProductionDetail_Scan(txtProductionIDAS2.Text, dgAS2.Rows(i).Cells(13).Value, txtStationIDAS2.Text, dgAS2.Rows(i).Cells(7).Value, "", txtScanItemAS2.Text, "", MDI.CURRENTUSER)  'Part Included, missing
                    ElseIf dgAS2.Rows(i).Cells(17).Value = True Then
                        dgAS2.Rows(i).Cells(20).Value = txtScanItemAS2.Text
                        dgAS2.Rows(i).Cells(13).Value = MainMod.SaveProductionDetail_Scan(txtProductionIDAS2.Text, dgAS2.Rows(i).Cells(13).Value, txtStationIDAS2.Text, dgAS2.Rows(i).Cells(7).Value, "", "", txtScanItemAS2.Text, MDI.CURRENTUSER) 'Substitute Included
                    Else    'Extra Included
                        dgAS2.Rows(i).Cells(18).Value = txtScanItemAS2.Text
                        dgAS2.Rows(i).Cells(13).Value = MainMod.SaveProductionDetail_Scan(txtProductionIDAS2.Text, dgAS2.Rows(i).Cells(13).Value, txtStationIDAS2.Text, dgAS2.Rows(i).Cells(7).Value, txtScanItemAS2.Text, "", "", MDI.CURRENTUSER)
                    End If
                    txtScanItemAS2.Text = ""
                    Exit For
                End If
            Next
            '******************************************************************************************************************************************************************

            StationFaultAS2 = False
            dgAS2.Refresh()
            ' The lights recorded in dgPTLLightsTempAS2 are restored before the station 2 status
            ' is recomputed.
            TurnOnPTLTemp(dgPTLLightsTempAS2)
            CheckStationStatusAS2()
        Else
            ' A rejected item raises the station 2 fault and status without touching the grid or
            ' the recorded lights.
            StationFaultAS2 = True
            StationStatusAS2 = "WRONG PART SCANNED"
            IO.WriteOutput(txtFaultAddressAS2.Text, StationFaultAS2, False)
            txtScanItemAS2.Text = ""
            txtScanItemAS2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the station 2 part fields and grid only; flags and torque job boxes keep their
    ''' values.
    ''' </summary>
    Private Sub ClearPartAS2()
        txtProductionIDAS2.Text = ""
        txtSAPNumberAS2.Text = ""
        txtLessFinishAS2.Text = ""
        txtFinishAS2.Text = ""
        txtColorCodeAS2.Text = ""
        txtColorAS2.Text = ""
        dgAS2.Rows.Clear()
    End Sub

#End Region
End Class
