' Runs the operator workflow for three assembly stations. Each station has its own grid of pick
' and scan rows, its own text boxes of addresses and torque job outputs, and its own status
' fields. Part and badge scans go to ProcessScanStation. Item scans mark grid rows green and save
' a detail record. Each change ends in a CheckStationStatus pass that picks one of WAITING SCAN,
' WAITING PICK, WAITING TORQUES or PART COMPLETE. The torque pass input is read only after the
' grid work is done, and a pass re-enters the status check to finish the part, while
' supervisor-password buttons handle cart stop, accept, reject, totals and fault reset.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "ASSEMBLY STATION (BY BLANK)"

#Region "ASSEMBLY STATION 2 SCAN PROCESS (BY PRODUCTION)"
    ''' <summary>
    ''' Derives the station state from grid column 9 (pick) and column 10 (scan). A row whose pick
    ''' cell is YES and not green sets Inuse. A row whose pick is YES and green but whose scan is
    ''' YES and not green sets WaitingScan. Once set, either flag stays set for the rest of the loop
    ''' and clears PartComplete. Example: one row picked but unscanned and another row unpicked set
    ''' both flags, and the status becomes WAITING SCAN because the scan test comes first below.
    ''' </summary>
    Private Sub CheckStationStatusAS2()
        Dim Inuse As Boolean = False
        Dim WaitingScan As Boolean = False
        Dim PartComplete As Boolean = True

        'FIND IF STATION IS IN USE
        Dim RowCount As Integer
        If txtProductionIDAS2.Text <> "" Then
            For RowCount = 0 To dgAS2.RowCount - 1
                If dgAS2.Rows.Item(RowCount).Cells.Item(9).Value = "YES" And Not dgAS2.Rows.Item(RowCount).Cells.Item(9).Style.BackColor = Color.Green Then 'PICK
                    Inuse = True
                ElseIf dgAS2.Rows.Item(RowCount).Cells.Item(9).Value = "YES" And dgAS2.Rows.Item(RowCount).Cells.Item(9).Style.BackColor = Color.Green Then 'PICK
                    If dgAS2.Rows.Item(RowCount).Cells.Item(10).Value = "YES" And Not dgAS2.Rows.Item(RowCount).Cells.Item(10).Style.BackColor = Color.Green Then 'SCAN
                        WaitingScan = True
                    End If
                End If

                If Inuse = True Or WaitingScan = True Then
                    PartComplete = False
                End If
            Next

            ' The torque pass input is read only when no row is waiting for a pick or scan, so a
            ' torque result alone cannot finish a part while grid work is outstanding.
            If PartComplete = True And StationTorqueCompleteAS2 = False Then
                CheckTorqueSequenceAS2()
                ' A pass has already run the status check again, which finished the part.
                If StationTorqueCompleteAS2 = True Then Exit Sub
            End If

            ' Without a torque pass, PartComplete stays false, so PART COMPLETE needs both
            ' finished rows and a finished torque flag.
            If StationTorqueCompleteAS2 = False Then
                PartComplete = False
            End If

            ' Only one status is set per call. Outstanding scans outrank outstanding picks, and
            ' picks outrank pending torques.
            If WaitingScan = True Then
                StationStatusAS2 = "WAITING SCAN"
                StationWaitingPickAS2 = False
                StationWaitingScanAS2 = True
                StationWaitingTorqueAS2 = False
                StationCompleteAS2 = False
                ' Focus moves to the item scan box so the next scanner input lands there.
                txtScanItemAS2.Focus()
            ElseIf Inuse = True Then
                StationStatusAS2 = "WAITING PICK"
                StationWaitingPickAS2 = True
                StationWaitingScanAS2 = False
                StationWaitingTorqueAS2 = False
                StationCompleteAS2 = False
            ElseIf StationTorqueCompleteAS2 = False Then
                StationStatusAS2 = "WAITING TORQUES"
                StationWaitingPickAS2 = False
                StationWaitingScanAS2 = False
                StationWaitingTorqueAS2 = True
                StationCompleteAS2 = False
            ElseIf PartComplete = True Then
                StationStatusAS2 = "PART COMPLETE"
                StationWaitingPickAS2 = False
                StationWaitingScanAS2 = False
                StationWaitingTorqueAS2 = False
                StationCompleteAS2 = True

                IO.WriteOutput(txtCartReleaseAddressAS2.Text, CStr(False))
                Call SaveProduction(txtProductionIDAS2.Text, txtStationIDAS2.Text, True, False, StationTorqueCompleteAS2, MDI.CURRENTUSER, False)
                Call AddPartToTotalGrid(dgTotalsAS2, txtSAPNumberAS2.Text, True)
            End If
        Else 'NO PART IDENITIFIED
            ' With no production ID the grid is never examined. Only this branch calls
            ' UpdateStationDisplay; the other outcomes only change the status fields.
            StationStatusAS2 = "NO PART"
            Call UpdateStationDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Starts torque jobs only if at least one of the three job output boxes has text. All three
    ''' job addresses are then written, even empty ones, and the start address comes after them.
    ''' With all three outputs empty the flag is set True at once, so a part without torque jobs
    ''' goes from finished rows straight to PART COMPLETE.
    ''' </summary>
    Private Sub InitiateTorqueSequenceAS2()
        If txtTorqueJobOutput1AS2.Text <> "" Or txtTorqueJobOutput2AS2.Text <> "" Or txtTorqueJobOutput3AS2.Text <> "" Then
            StationTorqueCompleteAS2 = False

            Call IO.WriteOutput(txtTorqueJobAddress1AS2.Text, txtTorqueJobOutput1AS2.Text)
            Call IO.WriteOutput(txtTorqueJobAddress2AS2.Text, txtTorqueJobOutput2AS2.Text)
            Call IO.WriteOutput(txtTorqueJobAddress3AS2.Text, txtTorqueJobOutput3AS2.Text)

            Call IO.WriteOutput(txtTorqueJobStartAddressAS2.Text, CStr(True), True)
        Else
            StationTorqueCompleteAS2 = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the pass input once. On True, the flag is set before calling CheckStationStatusAS2, so
    ''' the nested check does not call back into this method and instead takes the PART COMPLETE
    ''' branch. Any other reading leaves the caller reporting WAITING TORQUES.
    ''' </summary>
    Private Sub CheckTorqueSequenceAS2()
        Dim TorqueValue As Boolean = IO.ReadInput(txtTorqueJobPassAddressAS2.Text)

        If TorqueValue = True Then
            StationTorqueCompleteAS2 = True
            Call CheckStationStatusAS2()
        Else
            StationTorqueCompleteAS2 = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles the cart stop using the button caption. The caption "Open Cart Stop" writes False
    ''' and switches to "Close Cart Stop"; any other caption writes True and switches back. The
    ''' caption is the only record here of the last value sent. Nothing is written if the password
    ''' dialog is not confirmed.
    ''' </summary>
    Private Sub btnReleaseCarriageAS2_Click(sender As System.Object, e As System.EventArgs) Handles btnReleaseCarriageAS2.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If btnReleaseCarriageAS2.Text = "Open Cart Stop" Then
                IO.WriteOutput(txtCartReleaseAddressAS2.Text, CStr(False))
                btnReleaseCarriageAS2.Text = "Close Cart Stop"
            Else
                IO.WriteOutput(txtCartReleaseAddressAS2.Text, CStr(True))
                btnReleaseCarriageAS2.Text = "Open Cart Stop"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Supervisor override that finishes the part whatever the grid shows. The lights are turned
    ''' off, and the part is saved with the current torque flag and a final True argument, where
    ''' normal completion passes False. False goes to the cart release address and the part counts
    ''' as good.
    ''' </summary>
    Private Sub btnAcceptPartAS2_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptPartAS2.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Without a production ID the override does nothing, even after a correct password.
            If txtProductionIDAS2.Text <> "" Then
                Call TurnOffPTL(dgAS2)
                StationStatusAS2 = "PART ACCEPT"
                StationWaitingPickAS2 = False
                StationWaitingScanAS2 = False
                StationWaitingTorqueAS2 = False

                Call SaveProduction(txtProductionIDAS2.Text, txtStationIDAS2.Text, True, False, StationTorqueCompleteAS2, MDI.CURRENTUSER, True)

                IO.WriteOutput(txtCartReleaseAddressAS2.Text, CStr(False))

                Call AddPartToTotalGrid(dgTotalsAS2, txtSAPNumberAS2.Text, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as accept, but the part is saved with the third and fourth arguments as False
    ''' and True, the last argument False, and is counted as not good in the totals grid.
    ''' </summary>
    Private Sub btnRejectPartAS2_Click(sender As System.Object, e As System.EventArgs) Handles btnRejectPartAS2.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If txtProductionIDAS2.Text <> "" Then
                Call TurnOffPTL(dgAS2)
                StationStatusAS2 = "PART REJECT"
                StationWaitingPickAS2 = False
                StationWaitingScanAS2 = False
                StationWaitingTorqueAS2 = False

                Call SaveProduction(txtProductionIDAS2.Text, txtStationIDAS2.Text, False, True, StationTorqueCompleteAS2, MDI.CURRENTUSER, False)

                IO.WriteOutput(txtCartReleaseAddressAS2.Text, CStr(False))

                Call AddPartToTotalGrid(dgTotalsAS2, txtSAPNumberAS2.Text, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the station 2 totals grid only after the supervisor password is confirmed.
    ''' </summary>
    Private Sub btnResetTotalsAS2_Click(sender As System.Object, e As System.EventArgs) Handles btnResetTotalsAS2.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call ResetPartTotalGrid(dgTotalsAS2)
        End If
    End Sub

#End Region

#Region "ASSEMBLY STATION 3 SCAN PROCESS (BY ITEM)"
    ''' <summary>
    ''' The scan is processed only when Enter arrives. The barcode box and the badge box both call
    ''' the same routine, which reads both boxes, so Enter in either one processes the barcode and
    ''' the badge together.
    ''' </summary>
    Private Sub txtScanBarcodeAS3_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanBarcodeAS3.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ProcessPartScanAS3()
        End If
    End Sub

    Private Sub txtScanBadgeAS3_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanBadgeAS3.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ProcessPartScanAS3()
        End If
    End Sub

    ''' <summary>
    ''' CLng needs the station ID text to be numeric. Otherwise an InvalidCastException is thrown
    ''' before ProcessScanStation runs.
    ''' </summary>
    Private Sub ProcessPartScanAS3()
        Dim ScanError As String = ProcessScanStation(CLng(txtStationIDAS3.Text), dgAS3, txtScanBarcodeAS3, txtScanBadgeAS3, dgStationPTLInputsAS3, txtProductionIDAS3, txtSAPNumberAS3, txtLessFinishAS3, txtFinishAS3, txtColorCodeAS3, txtColorAS3, txtTorqueJobOutput1AS3, txtTorqueJobOutput2AS3, txtTorqueJobOutput3AS3)

        ' Any non-empty text returned becomes the status and sets the fault output True. Otherwise
        ' neither the fault nor the status is changed here.
        If ScanError <> "" Then
            StationFaultAS3 = True
            IO.WriteOutput(txtFaultAddressAS3.Text, CStr(StationFaultAS3))
            StationStatusAS3 = ScanError
        End If
    End Sub

    ''' <summary>
    ''' Clears the fault flag and output, then re-runs the status check so the error text is
    ''' replaced by the current workflow state. With no part loaded, that state is NO PART.
    ''' </summary>
    Private Sub btnFaultResetAS3_Click(sender As System.Object, e As System.EventArgs) Handles btnFaultResetAS3.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            StationFaultAS3 = False
            IO.WriteOutput(txtFaultAddressAS3.Text, CStr(StationFaultAS3))
            Call CheckStationStatusAS3()
        End If
    End Sub

    Private Sub txtScanItemAS3_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanItemAS3.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ProcessItemScanAS3()
        End If
    End Sub

    ''' <summary>
    ''' ProcessItemScan decides whether the scanned text belongs to this part. After a match,
    ''' StationScanItemIDAS3 is compared with column 0 to find the grid row to mark.
    ''' </summary>
    Private Sub ProcessItemScanAS3()
        Dim Found As Boolean = ProcessItemScan(CLng(txtStationIDAS3.Text), txtScanItemAS3, StationScanItemIDAS3, txtProductionIDAS3.Text)

        If Found = True Then
            'FIND PTL INDEX NUMBER BASED ON ITEMID
            Dim RowCount As Integer
            For RowCount = 0 To dgAS3.RowCount - 1
                ' Only the first matching row is updated, because Exit For ends the search.
                ' Turning the scan cell (column 10) green is what stops CheckStationStatusAS3 from
                ' reporting WAITING SCAN for that row.
                If dgAS3.Rows(RowCount).Cells(0).Value = StationScanItemIDAS3 Then
                    dgAS3.Rows(RowCount).Cells(15).Value = True
                    dgAS3.Rows(RowCount).Cells(10).Style.BackColor = Color.Green

                    ' Columns 16 and 17 choose where the scan text goes. With 16 True it goes to
                    ' column 19 and the sixth argument; with 17 True, to column 20 and the
                    ' seventh; otherwise to column 18 and the fifth. Column 16 is tested first, so
                    ' a row with both set uses column 19.
                    If dgAS3.Rows(RowCount).Cells(16).Value = True Then
                        dgAS3.Rows(RowCount).Cells(19).Value = txtScanItemAS3.Text

                        ' Column 13 is passed in and overwritten with the returned value, so each
                        ' save for this row receives the result of the previous one.
                        dgAS3.Rows(RowCount).Cells(13).Value = SaveProductionDetail_Scan(txtProductionIDAS3.Text, dgAS3.Rows(RowCount).Cells(13).Value, txtStationIDAS3.Text, dgAS3.Rows(RowCount).Cells(7).Value, "", txtScanItemAS3.Text, "", MDI.CURRENTUSER)
                    ElseIf dgAS3.Rows(RowCount).Cells(17).Value = True Then
                        dgAS3.Rows(RowCount).Cells(20).Value = txtScanItemAS3.Text

                        dgAS3.Rows(RowCount).Cells(13).Value = SaveProductionDetail_Scan(txtProductionIDAS3.Text, dgAS3.Rows(RowCount).Cells(13).Value, txtStationIDAS3.Text, dgAS3.Rows(RowCount).Cells(7).Value, "", "", txtScanItemAS3.Text, MDI.CURRENTUSER)
                    Else
                        dgAS3.Rows(RowCount).Cells(18).Value = txtScanItemAS3.Text

                        dgAS3.Rows(RowCount).Cells(13).Value = SaveProductionDetail_Scan(txtProductionIDAS3.Text, dgAS3.Rows(RowCount).Cells(13).Value, txtStationIDAS3.Text, dgAS3.Rows(RowCount).Cells(7).Value, txtScanItemAS3.Text, "", "", MDI.CURRENTUSER)
                    End If

                    ' The box is emptied only when a row matched, ready for the next item.
                    txtScanItemAS3.Text = ""

                    Exit For
                End If
            Next

            ' A good scan clears the fault flag before the status is re-evaluated.
            StationFaultAS3 = False

            ' Redraws the grid so the newly green cell shows at once.
            dgAS3.Refresh()

            Call TurnOnPTLTemp(dgPTLLightsTempAS3)

            ' Re-evaluating after the row update lets the last scan move the station on to torques
            ' or PART COMPLETE.
            Call CheckStationStatusAS3()
        Else
            'WRONG PART SCANNED
            StationFaultAS3 = True
            ' The status is set directly and CheckStationStatusAS3 is not called. WRONG PART
            ' SCANNED therefore remains until a good scan or a supervisor fault reset runs the
            ' check again.
            StationStatusAS3 = "WRONG PART SCANNED"
            IO.WriteOutput(txtFaultAddressAS3.Text, CStr(StationFaultAS3))
            txtScanItemAS3.Text = ""
            txtScanItemAS3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Empties the part fields and grid rows. The empty production ID makes the next
    ''' CheckStationStatusAS3 report NO PART.
    ''' </summary>
    Private Sub ClearPartAS3()
        txtProductionIDAS3.Text = ""
        txtSAPNumberAS3.Text = ""
        txtLessFinishAS3.Text = ""
        txtFinishAS3.Text = ""
        txtColorCodeAS3.Text = ""
        txtColorAS3.Text = ""

        dgAS3.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Applies the same ranking as the station 2 check to dgAS3. Example: with every pick and scan
    ''' cell green and the pass input reading False, the station reports WAITING TORQUES.
    ''' </summary>
    Private Sub CheckStationStatusAS3()
        Dim Inuse As Boolean = False
        Dim WaitingScan As Boolean = False
        Dim PartComplete As Boolean = True

        'FIND IF STATION IS IN USE
        Dim RowCount As Integer
        If txtProductionIDAS3.Text <> "" Then
            For RowCount = 0 To dgAS3.RowCount - 1
                If dgAS3.Rows.Item(RowCount).Cells.Item(9).Value = "YES" And Not dgAS3.Rows.Item(RowCount).Cells.Item(9).Style.BackColor = Color.Green Then 'PICK
                    Inuse = True
                ElseIf dgAS3.Rows.Item(RowCount).Cells.Item(9).Value = "YES" And dgAS3.Rows.Item(RowCount).Cells.Item(9).Style.BackColor = Color.Green Then 'PICK
                    If dgAS3.Rows.Item(RowCount).Cells.Item(10).Value = "YES" And Not dgAS3.Rows.Item(RowCount).Cells.Item(10).Style.BackColor = Color.Green Then 'SCAN
                        WaitingScan = True
                    End If
                End If

                If Inuse = True Or WaitingScan = True Then
                    PartComplete = False
                End If
            Next

            If PartComplete = True And StationTorqueCompleteAS3 = False Then
                CheckTorqueSequenceAS3()
                ' A pass has already run the status check again, which finished the part.
                If StationTorqueCompleteAS3 = True Then Exit Sub
            End If

            If StationTorqueCompleteAS3 = False Then
                PartComplete = False
            End If

            If WaitingScan = True Then
                StationStatusAS3 = "WAITING SCAN"
                StationWaitingPickAS3 = False
                StationWaitingScanAS3 = True
                StationWaitingTorqueAS3 = False
                StationCompleteAS3 = False
                txtScanItemAS3.Focus()
            ElseIf Inuse = True Then
                StationStatusAS3 = "WAITING PICK"
                StationWaitingPickAS3 = True
                StationWaitingScanAS3 = False
                StationWaitingTorqueAS3 = False
                StationCompleteAS3 = False
            ElseIf StationTorqueCompleteAS3 = False Then
                StationStatusAS3 = "WAITING TORQUES"
                StationWaitingPickAS3 = False
                StationWaitingScanAS3 = False
                StationWaitingTorqueAS3 = True
                StationCompleteAS3 = False
            ElseIf PartComplete = True Then
                StationStatusAS3 = "PART COMPLETE"
                StationWaitingPickAS3 = False
                StationWaitingScanAS3 = False
                StationWaitingTorqueAS3 = False
                StationCompleteAS3 = True

                IO.WriteOutput(txtCartReleaseAddressAS3.Text, CStr(False))
                Call SaveProduction(txtProductionIDAS3.Text, txtStationIDAS3.Text, True, False, StationTorqueCompleteAS3, MDI.CURRENTUSER, False)
                Call AddPartToTotalGrid(dgTotalsAS3, txtSAPNumberAS3.Text, True)
            End If
        Else 'NO PART IDENITIFIED
            StationStatusAS3 = "NO PART"
            Call UpdateStationDisplay()
        End If
    End Sub

    ''' <summary>
    ''' With all three station 3 job outputs empty, no output is written and torque counts as
    ''' complete at once.
    ''' </summary>
    Private Sub InitiateTorqueSequenceAS3()
        If txtTorqueJobOutput1AS3.Text <> "" Or txtTorqueJobOutput2AS3.Text <> "" Or txtTorqueJobOutput3AS3.Text <> "" Then
            StationTorqueCompleteAS3 = False

            Call IO.WriteOutput(txtTorqueJobAddress1AS3.Text, txtTorqueJobOutput1AS3.Text)
            Call IO.WriteOutput(txtTorqueJobAddress2AS3.Text, txtTorqueJobOutput2AS3.Text)
            Call IO.WriteOutput(txtTorqueJobAddress3AS3.Text, txtTorqueJobOutput3AS3.Text)

            Call IO.WriteOutput(txtTorqueJobStartAddressAS3.Text, CStr(True), True)
        Else
            StationTorqueCompleteAS3 = True
        End If
    End Sub

    ''' <summary>
    ''' Setting the flag before the nested status call keeps that call from reading the pass input
    ''' again.
    ''' </summary>
    Private Sub CheckTorqueSequenceAS3()
        Dim TorqueValue As Boolean = IO.ReadInput(txtTorqueJobPassAddressAS3.Text)

        If TorqueValue = True Then
            StationTorqueCompleteAS3 = True
            Call CheckStationStatusAS3()
        Else
            StationTorqueCompleteAS3 = False
        End If
    End Sub

    ''' <summary>
    ''' The button caption decides whether True or False goes to the station 3 cart release address.
    ''' </summary>
    Private Sub btnReleaseCarriageAS3_Click(sender As System.Object, e As System.EventArgs) Handles btnReleaseCarriageAS3.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If btnReleaseCarriageAS3.Text = "Open Cart Stop" Then
                IO.WriteOutput(txtCartReleaseAddressAS3.Text, CStr(False))
                btnReleaseCarriageAS3.Text = "Close Cart Stop"
            Else
                IO.WriteOutput(txtCartReleaseAddressAS3.Text, CStr(True))
                btnReleaseCarriageAS3.Text = "Open Cart Stop"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The final True argument to SaveProduction marks this save as a supervisor accept rather than
    ''' normal completion.
    ''' </summary>
    Private Sub btnAcceptPartAS3_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptPartAS3.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If txtProductionIDAS3.Text <> "" Then
                Call TurnOffPTL(dgAS3)
                StationStatusAS3 = "PART ACCEPT"
                StationWaitingPickAS3 = False
                StationWaitingScanAS3 = False
                StationWaitingTorqueAS3 = False

                Call SaveProduction(txtProductionIDAS3.Text, txtStationIDAS3.Text, True, False, StationTorqueCompleteAS3, MDI.CURRENTUSER, True)

                IO.WriteOutput(txtCartReleaseAddressAS3.Text, CStr(False))

                Call AddPartToTotalGrid(dgTotalsAS3, txtSAPNumberAS3.Text, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counted as not good in the station 3 totals, and saved with the third and fourth arguments
    ''' False and True.
    ''' </summary>
    Private Sub btnRejectPartAS3_Click(sender As System.Object, e As System.EventArgs) Handles btnRejectPartAS3.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If txtProductionIDAS3.Text <> "" Then
                Call TurnOffPTL(dgAS3)
                StationStatusAS3 = "PART REJECT"
                StationWaitingPickAS3 = False
                StationWaitingScanAS3 = False
                StationWaitingTorqueAS3 = False

                Call SaveProduction(txtProductionIDAS3.Text, txtStationIDAS3.Text, False, True, StationTorqueCompleteAS3, MDI.CURRENTUSER, False)

                IO.WriteOutput(txtCartReleaseAddressAS3.Text, CStr(False))

                Call AddPartToTotalGrid(dgTotalsAS3, txtSAPNumberAS3.Text, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the station 3 totals grid is cleared.
    ''' </summary>
    Private Sub btnResetTotalsAS3_Click(sender As System.Object, e As System.EventArgs) Handles btnResetTotalsAS3.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call ResetPartTotalGrid(dgTotalsAS3)
        End If
    End Sub

#End Region

#Region "ASSEMBLY STATION 4 SCAN PROCESS (BY ITEM)"
    ''' <summary>
    ''' As on station 3, nothing is processed until Enter arrives.
    ''' </summary>
    Private Sub txtScanBarcodeAS4_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanBarcodeAS4.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ProcessPartScanAS4()
        End If
    End Sub

    Private Sub txtScanBadgeAS4_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanBadgeAS4.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ProcessPartScanAS4()
        End If
    End Sub

    ''' <summary>
    ''' Hands the station 4 boxes to ProcessScanStation. Its station ID text must also be numeric
    ''' for CLng.
    ''' </summary>
    Private Sub ProcessPartScanAS4()
        Dim ScanError As String = ProcessScanStation(CLng(txtStationIDAS4.Text), dgAS4, txtScanBarcodeAS4, txtScanBadgeAS4, dgStationPTLInputsAS4, txtProductionIDAS4, txtSAPNumberAS4, txtLessFinishAS4, txtFinishAS4, txtColorCodeAS4, txtColorAS4, txtTorqueJobOutput1AS4, txtTorqueJobOutput2AS4, txtTorqueJobOutput3AS4)

        If ScanError <> "" Then
            StationFaultAS4 = True
            IO.WriteOutput(txtFaultAddressAS4.Text, CStr(StationFaultAS4))
            StationStatusAS4 = ScanError
        End If
    End Sub

    ''' <summary>
    ''' After the fault output is cleared, the status check replaces any error text with the current
    ''' station 4 state.
    ''' </summary>
    Private Sub btnFaultResetAS4_Click(sender As System.Object, e As System.EventArgs) Handles btnFaultResetAS4.Click
        Dim Pass As New SupervisorPassword
        If Pass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            StationFaultAS4 = False
            IO.WriteOutput(txtFaultAddressAS4.Text, CStr(StationFaultAS4))
            Call CheckStationStatusAS4()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the item box passes the scanned item on to the station 4 item check.
    ''' </summary>
    Private Sub txtScanItemAS4_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanItemAS4.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ProcessItemScanAS4()
        End If
    End Sub

#End Region

#End Region

End Class
