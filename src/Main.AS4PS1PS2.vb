' Runs three assembly stations (AS4, PS1 and PS2), each with its own text boxes, parts grid and
' station flags that the shared helpers and the display read. At PS1 and PS2, a part barcode or
' badge scan loads a part through ProcessScanStationPreAssembly. At every station, an item scan is
' checked by ProcessItemScan, recorded on the matching grid row, saved, and then the station's
' status check runs again. That check walks the grid for rows still waiting for a pick or a scan,
' and then needs a torque result before it finishes the part. It reports the outstanding step in
' this order: scan, then pick, then torques. Buttons behind a supervisor password force an accept
' or a reject, reset faults or totals, and toggle the cart stop, writing to IO addresses held in
' text boxes.
Imports System.Drawing.Color
Imports System
Imports System.Data.OleDb

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "STATION INPUT SCAN AS4 FORM CNTROLS"

    ''' <summary>
    ''' Checks the text in txtScanItemAS4 with ProcessItemScan, then looks for the grid row whose
    ''' column 0 equals StationScanItemIDAS4. That row is marked scanned (column 15 True, column 10
    ''' green), and the scan text goes into one of three slots: column 19 when column 16 is True,
    ''' else column 20 when column 17 is True, else column 18. The same text is passed in the
    ''' matching item argument of SaveProductionDetail_Scan, and the other two item arguments are
    ''' empty.
    ''' </summary>
    Private Sub ProcessItemScanAS4()

        Dim ItemScanOK As Boolean = ProcessItemScan(txtStationIDAS4.Text, txtScanItemAS4, StationScanItemIDAS4, txtProductionIDAS4.Text)

        If ItemScanOK = True Then
            ' Only the first matching row is updated, because Exit For ends the search. If no row
            ' matches, nothing is saved, but the station status is still checked again.
            For i As Integer = 0 To dgAS4.RowCount - 1
                If dgAS4.Rows(i).Cells(0).Value = StationScanItemIDAS4 Then
                    dgAS4.Rows(i).Cells(15).Value = True
                    dgAS4.Rows(i).Cells(10).Style.BackColor = Color.Green
                    ' Example: with column 16 False and column 17 True, the scan goes to column 20
                    ' and is passed as the seventh save argument. With both False, it goes to
                    ' column 18 and is passed as the fifth.
                    If dgAS4.Rows(i).Cells(16).Value = True Then
                        dgAS4.Rows(i).Cells(19).Value = txtScanItemAS4.Text
                        ' Column 13 is both an input and the output of the save, so each later
                        ' save of this row receives the value returned by this one.
                        dgAS4.Rows(i).Cells(13).Value = SaveProductionDetail_Scan(txtProductionIDAS4.Text, dgAS4.Rows(i).Cells(13).Value, txtStationIDAS4.Text, dgAS4.Rows(i).Cells(7).Value, "", txtScanItemAS4.Text, "", MDI.CURRENTUSER)
                    ElseIf dgAS4.Rows(i).Cells(17).Value = True Then
                        dgAS4.Rows(i).Cells(20).Value = txtScanItemAS4.Text
                        dgAS4.Rows(i).Cells(13).Value = SaveProductionDetail_Scan(txtProductionIDAS4.Text, dgAS4.Rows(i).Cells(13).Value, txtStationIDAS4.Text, dgAS4.Rows(i).Cells(7).Value, "", "", txtScanItemAS4.Text, MDI.CURRENTUSER)
                    Else
                        dgAS4.Rows(i).Cells(18).Value = txtScanItemAS4.Text
                        dgAS4.Rows(i).Cells(13).Value = SaveProductionDetail_Scan(txtProductionIDAS4.Text, dgAS4.Rows(i).Cells(13).Value, txtStationIDAS4.Text, dgAS4.Rows(i).Cells(7).Value, txtScanItemAS4.Text, "", "", MDI.CURRENTUSER)
                    End If
                    txtScanItemAS4.Text = ""
                    Exit For
                End If
            Next i
            StationFaultAS4 = False
            ' The grid is redrawn and the temporary pick lights are lit before the status check,
            ' because that check may complete the part and drop the cart release.
            dgAS4.Refresh()
            TurnOnPTLTemp(dgPTLLightsTempAS4)
            CheckStationStatusAS4()
        Else
            ' A rejected scan latches the fault flag, shows the reason and drives the fault
            ' output. The scan box is emptied and refocused so the next scan starts blank.
            StationFaultAS4 = True
            StationStatusAS4 = "WRONG PART SCANNED"
            IO.WriteOutput(txtFaultAddressAS4.Text, StationFaultAS4, False)
            txtScanItemAS4.Text = ""
            txtScanItemAS4.Focus()
        End If

    End Sub


#End Region

#Region "STATION AS4 PROCESS"

    ''' <summary>
    ''' Empties the part header and all grid rows. CheckStationStatusAS4 treats an empty production
    ''' ID as no part loaded.
    ''' </summary>
    Private Sub ClearPartAS4()
        txtProductionIDAS4.Text = ""
        txtSAPNumberAS4.Text = ""
        txtLessFinishAS4.Text = ""
        txtFinishAS4.Text = ""
        txtColorCodeAS4.Text = ""
        txtColorAS4.Text = ""
        dgAS4.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Works out the station state from the grid and the torque flag, then publishes it as the
    ''' StationStatusAS4 text and four flags, and each branch that sets them leaves exactly one
    ''' True. A row waits for a pick while column 9 is "YES" but not green. It waits for a scan once
    ''' that pick is green but column 10 is "YES" and not green. A row whose column 9 is not "YES"
    ''' never holds the station.
    ''' </summary>
    Private Sub CheckStationStatusAS4()

        'CHECK IF STATION IS FINSIHED/COMPLETE

        Dim blnWaitingPick As Boolean = False
        Dim blnWaitingScan As Boolean = False
        Dim blnStationComplete As Boolean = True

        If txtProductionIDAS4.Text <> "" Then

            ' The waiting flags only change from False to True in the loop, so a single waiting
            ' row anywhere is enough. With no rows at all, the part counts as picked and scanned,
            ' and only torque can hold it.
            For i As Integer = 0 To dgAS4.RowCount - 1

                If dgAS4.Rows(i).Cells(9).Value = "YES" And dgAS4.Rows(i).Cells(9).Style.BackColor <> Color.Green Then
                    blnWaitingPick = True
                ElseIf dgAS4.Rows(i).Cells(9).Value = "YES" And dgAS4.Rows(i).Cells(9).Style.BackColor = Color.Green Then
                    If dgAS4.Rows(i).Cells(10).Value = "YES" And dgAS4.Rows(i).Cells(10).Style.BackColor <> Color.Green Then
                        blnWaitingScan = True
                    End If
                End If

                If blnWaitingPick = True Or blnWaitingScan = True Then
                    blnStationComplete = False
                End If

            Next i

            ' Torque is polled only after all picks and scans are done. When the pass input is on,
            ' CheckTorqueSequenceAS4 sets the flag and calls this method again. That nested call
            ' skips this block, so the recursion is one level deep.
            If blnStationComplete = True And StationTorqueCompleteAS4 = False Then
                CheckTorqueSequenceAS4()
                ' A pass has already run the status check again, which finished the part.
                If StationTorqueCompleteAS4 = True Then Exit Sub
            End If

            ' Without a torque pass the part is never complete, even when the whole grid is green.
            If StationTorqueCompleteAS4 = False Then
                blnStationComplete = False
            End If

            'IF NOT ALL GREEN THEN WAITING FOR ITEM SCAN
            If blnWaitingScan = True Then
                ' The branch order sets the priority: scan before pick, and pick before torque.
                ' Example: if one row waits for a pick and another waits for a scan, the status
                ' shows WAITING SCAN and focus moves to the item box.
                StationStatusAS4 = "WAITING SCAN"
                StationWaitingPickAS4 = False
                StationWaitingScanAS4 = True
                StationWaitingTorqueAS4 = False
                StationCompleteAS4 = False
                txtScanItemAS4.Focus()
            ElseIf blnWaitingPick = True Then
                StationStatusAS4 = "WAITING PICK"
                StationWaitingPickAS4 = True
                StationWaitingScanAS4 = False
                StationWaitingTorqueAS4 = False
                StationCompleteAS4 = False
            ElseIf StationTorqueCompleteAS4 = False Then
                StationStatusAS4 = "WAITING TORQUES"
                StationWaitingPickAS4 = False
                StationWaitingScanAS4 = False
                StationWaitingTorqueAS4 = True
                StationCompleteAS4 = False
            ElseIf blnStationComplete = True Then
                ' Completion drops the cart release output and saves the run as good, passing the
                ' torque flag and a final argument of False. It then counts the SAP number as good
                ' in the totals grid.
                StationStatusAS4 = "PART COMPLETE"
                StationWaitingPickAS4 = False
                StationWaitingScanAS4 = False
                StationWaitingTorqueAS4 = False
                StationCompleteAS4 = True
                IO.WriteOutput(txtCartReleaseAddressAS4.Text, False, False)
                SaveProduction(txtProductionIDAS4.Text, txtStationIDAS4.Text, True, False, StationTorqueCompleteAS4, MDI.CURRENTUSER, False)
                AddPartToTotalGrid(dgTotalsAS4, txtSAPNumberAS4.Text, True)
            End If
        Else
            ' With no production ID loaded, the four flags keep their values; only the status text
            ' and the display change.
            StationStatusAS4 = "NO PART"
            UpdateStationDisplay()
        End If

    End Sub

    ''' <summary>
    ''' Starts a torque job when any of the three job output boxes holds text. All three outputs are
    ''' written, blank ones included, before the start address is set, and torque stays pending
    ''' until CheckTorqueSequenceAS4 reads the pass input. When all three boxes are blank, no torque
    ''' is needed and the flag is set complete at once.
    ''' </summary>
    Private Sub InitiateTorqueSequenceAS4()
        'IF A JOB IS SELECTED WRITE OUT TO TORQUE STATION
        If txtTorqueJobOutput1AS4.Text <> "" Or txtTorqueJobOutput2AS4.Text <> "" Or txtTorqueJobOutput3AS4.Text <> "" Then
            StationTorqueCompleteAS4 = False
            IO.WriteOutput(txtTorqueJobAddress1AS4.Text, txtTorqueJobOutput1AS4.Text, False)
            IO.WriteOutput(txtTorqueJobAddress2AS4.Text, txtTorqueJobOutput2AS4.Text, False)
            IO.WriteOutput(txtTorqueJobAddress3AS4.Text, txtTorqueJobOutput3AS4.Text, False)
            IO.WriteOutput(txtTorqueJobStartAddressAS4.Text, True, True)
        Else
            StationTorqueCompleteAS4 = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the pass input once per call. A False read leaves torque pending, so the caller shows
    ''' WAITING TORQUES.
    ''' </summary>
    Private Sub CheckTorqueSequenceAS4()
        Dim blnTorquePass As Boolean = IO.ReadInput(txtTorqueJobPassAddressAS4.Text)
        If blnTorquePass = True Then
            StationTorqueCompleteAS4 = True
            CheckStationStatusAS4()
        Else
            StationTorqueCompleteAS4 = False
        End If
    End Sub

    ''' <summary>
    ''' The button text is the only record of the cart stop state. "Open Cart Stop" writes False to
    ''' the release address and changes the label to "Close Cart Stop"; any other text writes True
    ''' and changes it back. If the supervisor dialog is not confirmed, nothing happens.
    ''' </summary>
    Private Sub btnReleaseCarriageAS4_Click(sender As System.Object, e As System.EventArgs) Handles btnReleaseCarriageAS4.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If btnReleaseCarriageAS4.Text = "Open Cart Stop" Then
                IO.WriteOutput(txtCartReleaseAddressAS4.Text, False, False)
                btnReleaseCarriageAS4.Text = "Close Cart Stop"
            Else
                IO.WriteOutput(txtCartReleaseAddressAS4.Text, True, False)
                btnReleaseCarriageAS4.Text = "Open Cart Stop"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forces a loaded part through as good after a supervisor check. The pick lights go off, and
    ''' the save matches the automatic completion except that its final argument is True. The part
    ''' fields and StationCompleteAS4 are left as they are.
    ''' </summary>
    Private Sub btnAcceptPartAS4_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptPartAS4.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If txtProductionIDAS4.Text <> "" Then
                TurnOffPTL(dgAS4)
                StationStatusAS4 = "PART ACCEPT"
                StationWaitingPickAS4 = False
                StationWaitingScanAS4 = False
                StationWaitingTorqueAS4 = False
                SaveProduction(txtProductionIDAS4.Text, txtStationIDAS4.Text, True, False, StationTorqueCompleteAS4, MDI.CURRENTUSER, True)
                IO.WriteOutput(txtCartReleaseAddressAS4.Text, False, False)
                AddPartToTotalGrid(dgTotalsAS4, txtSAPNumberAS4.Text, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rejects a loaded part. It is saved with the good flag False and the reject flag True, the
    ''' cart release output is dropped, and the part is counted as bad in the totals.
    ''' </summary>
    Private Sub btnRejectPartAS4_Click(sender As System.Object, e As System.EventArgs) Handles btnRejectPartAS4.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If txtProductionIDAS4.Text <> "" Then
                TurnOffPTL(dgAS4)
                StationStatusAS4 = "PART REJECT"
                StationWaitingPickAS4 = False
                StationWaitingScanAS4 = False
                StationWaitingTorqueAS4 = False
                SaveProduction(txtProductionIDAS4.Text, txtStationIDAS4.Text, False, True, StationTorqueCompleteAS4, MDI.CURRENTUSER, False)
                IO.WriteOutput(txtCartReleaseAddressAS4.Text, False, False)
                AddPartToTotalGrid(dgTotalsAS4, txtSAPNumberAS4.Text, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the AS4 totals grid, but only after supervisor confirmation.
    ''' </summary>
    Private Sub btnResetTotalsAS4_Click(sender As System.Object, e As System.EventArgs) Handles btnResetTotalsAS4.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ResetPartTotalGrid(dgTotalsAS4)
        End If
    End Sub

#End Region

#Region "STATION PS1 INPUT SCAN FORM CONTROLS"

    ''' <summary>
    ''' The barcode and badge boxes share one routine. Each Enter runs the full part scan, with both
    ''' boxes passed in.
    ''' </summary>
    Private Sub txtScanBarcodePS1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanBarcodePS1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessPartScanPS1()
        End If
    End Sub

    Private Sub txtScanBadgePS1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanBadgePS1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessPartScanPS1()
        End If
    End Sub

    Private Sub ProcessPartScanPS1()
        ' ProcessScanStationPreAssembly receives the grid, both scan boxes, the pick-light input
        ' grid and the header boxes to fill, and returns a fault message. An empty string means
        ' the scan succeeded, and nothing more is done here.
        Dim strFaultMessage As String = ProcessScanStationPreAssembly(txtStationIDPS1.Text, dgPS1, txtScanBarcodePS1, txtScanBadgePS1, dgStationPTLInputsPS1, txtProductionIDPS1, txtSAPNumberPS1, txtLessFinishPS1, txtFinishPS1, txtColorCodePS1, txtColorPS1)
        If strFaultMessage <> "" Then
            StationFaultPS1 = True
            IO.WriteOutput(txtFaultAddressPS1.Text, StationFaultPS1, False)
            StationStatusPS1 = strFaultMessage
        End If
    End Sub

    ''' <summary>
    ''' Clears the latched fault and its output, then checks the status again so the display shows
    ''' the real station state instead of the fault text.
    ''' </summary>
    Private Sub btnFaultResetPS1_Click(sender As System.Object, e As System.EventArgs) Handles btnFaultResetPS1.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            StationFaultPS1 = False
            IO.WriteOutput(txtFaultAddressPS1.Text, StationFaultPS1, False)
            CheckStationStatusPS1()
        End If
    End Sub

    Private Sub txtScanItemPS1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanItemPS1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessItemScanPS1()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as the AS4 item scan, but with a single slot. Column 18 holds the
    ''' text, SaveProductionDetail_Scan_RightSideTrimPlate receives it directly, and its result
    ''' again replaces column 13.
    ''' </summary>
    Private Sub ProcessItemScanPS1()

        Dim ItemScanOK As Boolean = ProcessItemScan(txtStationIDPS1.Text, txtScanItemPS1, StationScanItemIDPS1, txtProductionIDPS1.Text)

        If ItemScanOK = True Then
            For i As Integer = 0 To dgPS1.RowCount - 1
                If dgPS1.Rows(i).Cells(0).Value = StationScanItemIDPS1 Then
                    dgPS1.Rows(i).Cells(15).Value = True
                    dgPS1.Rows(i).Cells(10).Style.BackColor = Color.Green
                    dgPS1.Rows(i).Cells(18).Value = txtScanItemPS1.Text
                    dgPS1.Rows(i).Cells(13).Value = SaveProductionDetail_Scan_RightSideTrimPlate(txtProductionIDPS1.Text, dgPS1.Rows(i).Cells(13).Value, txtStationIDPS1.Text, dgPS1.Rows(i).Cells(7).Value, txtScanItemPS1.Text, MDI.CURRENTUSER)
                    txtScanItemPS1.Text = ""
                    Exit For
                End If
            Next i
            StationFaultPS1 = False
            dgPS1.Refresh()
            TurnOnPTLTemp(dgPTLLightsTempPS1)
            CheckStationStatusPS1()
        Else
            ' A wrong scan latches the fault and drives the fault output, then clears and
            ' refocuses the item box.
            StationFaultPS1 = True
            StationStatusPS1 = "WRONG PART SCANNED"
            IO.WriteOutput(txtFaultAddressPS1.Text, StationFaultPS1, False)
            txtScanItemPS1.Text = ""
            txtScanItemPS1.Focus()
        End If

    End Sub

#End Region

#Region "STATION PS1 PROCESS"

    ''' <summary>
    ''' Empties the PS1 header and grid. An empty production ID is what the status check reads as no
    ''' part.
    ''' </summary>
    Private Sub ClearPartPS1()
        txtProductionIDPS1.Text = ""
        txtSAPNumberPS1.Text = ""
        txtLessFinishPS1.Text = ""
        txtFinishPS1.Text = ""
        txtColorCodePS1.Text = ""
        txtColorPS1.Text = ""
        dgPS1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same grid walk and priority as the AS4 check. Unlike AS4, completion finishes the
    ''' part here: it saves, counts, prints a label, resets the station flags and item key, clears
    ''' the part and re-enables the barcode box.
    ''' </summary>
    Private Sub CheckStationStatusPS1()

        'CHECK IF STATION IS FINSIHED/COMPLETE

        Dim blnWaitingPick As Boolean = False
        Dim blnWaitingScan As Boolean = False
        Dim blnStationComplete As Boolean = True

        If txtProductionIDPS1.Text <> "" Then

            For i As Integer = 0 To dgPS1.RowCount - 1

                If dgPS1.Rows(i).Cells(9).Value = "YES" And dgPS1.Rows(i).Cells(9).Style.BackColor <> Color.Green Then
                    blnWaitingPick = True
                ElseIf dgPS1.Rows(i).Cells(9).Value = "YES" And dgPS1.Rows(i).Cells(9).Style.BackColor = Color.Green Then
                    If dgPS1.Rows(i).Cells(10).Value = "YES" And dgPS1.Rows(i).Cells(10).Style.BackColor <> Color.Green Then
                        blnWaitingScan = True
                    End If
                End If

                If blnWaitingPick = True Or blnWaitingScan = True Then
                    blnStationComplete = False
                End If

            Next i

            ' CheckTorqueSequencePS1 always sets the flag to False, so this call never completes
            ' torque. The part can only finish if StationTorqueCompletePS1 was already True, and
            ' among these methods only InitiateTorqueSequencePS1 sets it True.
            If blnStationComplete = True And StationTorqueCompletePS1 = False Then
                CheckTorqueSequencePS1()
            End If

            If StationTorqueCompletePS1 = False Then
                blnStationComplete = False
            End If

            'IF NOT ALL GREEN THEN WAITING FOR ITEM SCAN
            If blnWaitingScan = True Then
                StationStatusPS1 = "WAITING SCAN"
                StationWaitingPickPS1 = False
                StationWaitingScanPS1 = True
                StationWaitingTorquePS1 = False
                StationCompletePS1 = False
                txtScanItemPS1.Focus()
            ElseIf blnWaitingPick = True Then
                StationStatusPS1 = "WAITING PICK"
                StationWaitingPickPS1 = True
                StationWaitingScanPS1 = False
                StationWaitingTorquePS1 = False
                StationCompletePS1 = False
            ElseIf StationTorqueCompletePS1 = False Then
                StationStatusPS1 = "WAITING TORQUES"
                StationWaitingPickPS1 = False
                StationWaitingScanPS1 = False
                StationWaitingTorquePS1 = True
                StationCompletePS1 = False
            ElseIf blnStationComplete = True Then
                ' The save, the totals update and the label print all read the production ID and
                ' SAP number boxes, so they must run before ClearPartPS1 empties those boxes.
                SaveProduction_RightSideTrimPlate(txtProductionIDPS1.Text, True, False, MDI.CURRENTUSER, False)
                AddPartToTotalGrid(dgTotalsPS1, txtSAPNumberPS1.Text, True)
                PrintLabel_RightSideTrimPlate(txtProductionIDPS1.Text)
                StationFaultPS1 = False
                StationStatusPS1 = "NO PART"
                StationWaitingPickPS1 = False
                StationWaitingScanPS1 = False
                StationCompletePS1 = False
                StationScanItemIDPS1 = 0
                ClearPartPS1()
                UpdateStationDisplay()
                ' Re-enabling and focusing the barcode box readies the station for the next part
                ' scan.
                txtScanBarcodePS1.Enabled = True
                txtScanBarcodePS1.Focus()
            End If
        Else
            StationStatusPS1 = "NO PART"
            UpdateStationDisplay()
        End If

    End Sub

    ''' <summary>
    ''' Marks torque as done at once and writes no torque outputs.
    ''' </summary>
    Private Sub InitiateTorqueSequencePS1()
        StationTorqueCompletePS1 = True
    End Sub

    ''' <summary>
    ''' Reads no input and leaves torque pending.
    ''' </summary>
    Private Sub CheckTorqueSequencePS1()
        StationTorqueCompletePS1 = False
    End Sub

    ''' <summary>
    ''' A supervisor accept runs the same steps as the automatic completion, with the final save
    ''' argument True, and also turns off the pick lights.
    ''' </summary>
    Private Sub btnAcceptPartPS1_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptPartPS1.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If txtProductionIDPS1.Text <> "" Then
                SaveProduction_RightSideTrimPlate(txtProductionIDPS1.Text, True, False, MDI.CURRENTUSER, True)
                AddPartToTotalGrid(dgTotalsPS1, txtSAPNumberPS1.Text, True)
                PrintLabel_RightSideTrimPlate(txtProductionIDPS1.Text)
                TurnOffPTL(dgPS1)
                StationFaultPS1 = False
                StationStatusPS1 = "NO PART"
                StationWaitingPickPS1 = False
                StationWaitingScanPS1 = False
                StationCompletePS1 = False
                StationScanItemIDPS1 = 0
                ClearPartPS1()
                UpdateStationDisplay()
                txtScanBarcodePS1.Enabled = True
                txtScanBarcodePS1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A reject saves with good False and reject True, counts the part as bad and prints no label.
    ''' The station is then cleared in the same way as after an accept.
    ''' </summary>
    Private Sub btnRejectPartPS1_Click(sender As System.Object, e As System.EventArgs) Handles btnRejectPartPS1.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If txtProductionIDPS1.Text <> "" Then
                SaveProduction_RightSideTrimPlate(txtProductionIDPS1.Text, False, True, MDI.CURRENTUSER, False)
                AddPartToTotalGrid(dgTotalsPS1, txtSAPNumberPS1.Text, False)
                TurnOffPTL(dgPS1)
                StationFaultPS1 = False
                StationStatusPS1 = "NO PART"
                StationWaitingPickPS1 = False
                StationWaitingScanPS1 = False
                StationCompletePS1 = False
                StationScanItemIDPS1 = 0
                ClearPartPS1()
                UpdateStationDisplay()
                txtScanBarcodePS1.Enabled = True
                txtScanBarcodePS1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the PS1 totals grid, but only after supervisor confirmation.
    ''' </summary>
    Private Sub btnResetTotalsPS1_Click(sender As System.Object, e As System.EventArgs) Handles btnResetTotalsPS1.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ResetPartTotalGrid(dgTotalsPS1)
        End If
    End Sub

#End Region

#Region "STATION PS2 INPUT SCAN FORM CONTROLS"

    ''' <summary>
    ''' The PS2 barcode and badge boxes share one routine, the same way as at PS1.
    ''' </summary>
    Private Sub txtScanBarcodePS2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanBarcodePS2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessPartScanPS2()
        End If
    End Sub

    Private Sub txtScanBadgePS2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanBadgePS2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessPartScanPS2()
        End If
    End Sub

    ''' <summary>
    ''' An empty fault message means the part loaded. Any other text latches the PS2 fault, drives
    ''' its output and becomes the status shown.
    ''' </summary>
    Private Sub ProcessPartScanPS2()
        Dim strFaultMessage As String = ProcessScanStationPreAssembly(txtStationIDPS2.Text, dgPS2, txtScanBarcodePS2, txtScanBadgePS2, dgStationPTLInputsPS2, txtProductionIDPS2, txtSAPNumberPS2, txtLessFinishPS2, txtFinishPS2, txtColorCodePS2, txtColorPS2)
        If strFaultMessage <> "" Then
            StationFaultPS2 = True
            IO.WriteOutput(txtFaultAddressPS2.Text, StationFaultPS2, False)
            StationStatusPS2 = strFaultMessage
        End If
    End Sub

    ''' <summary>
    ''' Clears the PS2 fault and its output, then checks the status again so the display leaves the
    ''' fault text.
    ''' </summary>
    Private Sub btnFaultResetPS2_Click(sender As System.Object, e As System.EventArgs) Handles btnFaultResetPS2.Click
        Dim F As New SupervisorPassword
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            StationFaultPS2 = False
            IO.WriteOutput(txtFaultAddressPS2.Text, StationFaultPS2, False)
            CheckStationStatusPS2()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the PS2 item box runs the PS2 item scan.
    ''' </summary>
    Private Sub txtScanItemPS2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtScanItemPS2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessItemScanPS2()
        End If
    End Sub

#End Region

End Class
