' Drives the rear end cover station, PS2: a scanned item is matched to a row in the part's grid,
' and the grid's colours and flags decide whether the station waits for a pick, a scan or torques.
' A finished part is then saved, counted, labelled and cleared. ProcessItemScanPS2 marks the
' matched row and hands over to CheckStationStatusPS2, which picks the next state for automatic
' completion. The supervisor-gated buttons bypass that check to accept or reject the current part.
' Both buttons end with the same reset of the Station...PS2 fields, ClearPartPS2 and refocus on
' the barcode box.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Process Station - Rear End Cover"
    Private Sub ProcessItemScanPS2()
        Dim ItemFound As Boolean
        ' The Boolean result decides the branch; on success, StationScanItemIDPS2 is compared with
        ' column 0 to find the row to mark.
        ItemFound = ProcessItemScan(txtStationIDPS2.Text, txtScanItemPS2, StationScanItemIDPS2, txtProductionIDPS2.Text)

        If ItemFound = True Then
            ' Only the first row whose column 0 equals StationScanItemIDPS2 is marked, because
            ' Exit For ends the search and a later row with the same ID stays unscanned. If no row
            ' matches, nothing is marked, but the fault is still cleared and the status
            ' re-checked.
            For i As Integer = 0 To dgPS2.RowCount - 1
                If dgPS2.Rows(i).Cells(0).Value = StationScanItemIDPS2 Then
                    dgPS2.Rows(i).Cells(15).Value = True
                    ' CheckStationStatusPS2 reads green on column 10 as scanned; without it the
                    ' row would keep the station in WAITING SCAN.
                    dgPS2.Rows(i).Cells(10).Style.BackColor = Color.Green
                    dgPS2.Rows(i).Cells(18).Value = txtScanItemPS2.Text
                    ' Column 13 is overwritten with the save's return value; the save receives the
                    ' cell's previous value, the production and station IDs, column 7 and the
                    ' scanned text.
                    dgPS2.Rows(i).Cells(13).Value = SaveProductionDetail_Scan_RearEndCover(txtProductionIDPS2.Text, dgPS2.Rows(i).Cells(13).Value, txtStationIDPS2.Text, dgPS2.Rows(i).Cells(7).Value, txtScanItemPS2.Text, MDI.CURRENTUSER)
                    txtScanItemPS2.Text = ""
                    Exit For
                End If
            Next
            ' The fault is cleared before the re-check, and CheckStationStatusPS2 may complete and
            ' clear the part within this same call.
            StationFaultPS2 = False
            dgPS2.Refresh()
            TurnOnPTLTemp(dgPTLLightsTempPS2)
            CheckStationStatusPS2()
        Else
            StationFaultPS2 = True
            StationStatusPS2 = "WRONG PART SCANNED"
            ' The fault output is written with True to the address in txtFaultAddressPS2, and the
            ' box is emptied so the next scan starts clean.
            IO.WriteOutput(txtFaultAddressPS2.Text, StationFaultPS2, False)
            txtScanItemPS2.Text = ""
            txtScanItemPS2.Focus()
        End If
     
    End Sub
#End Region

#Region "Part Control"
    Private Sub ClearPartPS2()
        txtProductionIDPS2.Text = ""
        txtSAPNumberPS2.Text = ""
        txtLessFinishPS2.Text = ""
        txtFinishPS2.Text = ""
        txtColorCodePS2.Text = ""
        txtColorPS2.Text = ""
        dgPS2.Rows.Clear()
    End Sub
#End Region

#Region "Station Sequence"
    ''' <summary>
    ''' States follow a fixed priority: a row still needing a scan outranks a missing pick, which
    ''' outranks pending torques. Only when none remain is the part saved, counted, labelled and
    ''' cleared. For example, one row with column 9 YES but not green and another with column 10 YES
    ''' but not green gives WAITING SCAN, not WAITING PICK.
    ''' </summary>
    Private Sub CheckStationStatusPS2()
        Dim HasPartsToScan As Boolean = False
        Dim HasPartsMissing As Boolean = False
        Dim PartReadyToMove As Boolean = True

        If txtProductionIDPS2.Text <> "" Then
            'Part arrived, need to verify items
            For i As Integer = 0 To dgPS2.RowCount - 1
                ' A row counts only if column 9 is YES, and green on that cell means picked.
                ' Column 10 is examined only once the pick is green, so an unpicked row sets
                ' HasPartsMissing but never HasPartsToScan.
                If dgPS2.Rows(i).Cells(9).Value = "YES" Then
                    If dgPS2.Rows(i).Cells(9).Style.BackColor <> Color.Green Then
                        HasPartsMissing = True
                    ElseIf dgPS2.Rows(i).Cells(9).Style.BackColor = Color.Green Then
                        If dgPS2.Rows(i).Cells(10).Value = "YES" Then
                            If dgPS2.Rows(i).Cells(10).Style.BackColor <> Color.Green Then
                                HasPartsToScan = True
                            End If
                        End If
                    End If
                End If

                ' Neither flag is reset inside the loop, so once any row sets one, PartReadyToMove
                ' stays False for every later row.
                If HasPartsToScan Or HasPartsMissing Then
                    PartReadyToMove = False
                End If

            Next

            ' CheckTorqueSequencePS2 sets StationTorqueCompletePS2 to False, so the next test also
            ' forces PartReadyToMove False. InitiateTorqueSequencePS2 is what sets it True.
            If PartReadyToMove = True And StationTorqueCompletePS2 = False Then
                CheckTorqueSequencePS2()
            End If

            If StationTorqueCompletePS2 = False Then
                PartReadyToMove = False
            End If

            If HasPartsToScan Then
                StationStatusPS2 = "WAITING SCAN"
                StationWaitingPickPS2 = False
                StationWaitingScanPS2 = True
                StationWaitingTorquePS2 = False
                StationCompletePS2 = False
                txtScanItemPS2.Focus()
            ElseIf HasPartsMissing Then
                StationStatusPS2 = "WAITING PICK"
                StationWaitingPickPS2 = True
                StationWaitingScanPS2 = False
                StationWaitingTorquePS2 = False
                StationCompletePS2 = False
            ElseIf StationTorqueCompletePS2 = False Then
                StationStatusPS2 = "WAITING TORQUES"
                StationWaitingPickPS2 = False
                StationWaitingScanPS2 = False
                StationWaitingTorquePS2 = True
                StationCompletePS2 = False
            ElseIf PartReadyToMove Then
                SaveProduction_RearEndCover(txtProductionIDPS2.Text, True, False, MDI.CURRENTUSER, False)
                AddPartToTotalGrid(dgTotalsPS2, txtSAPNumberPS2.Text, True)
                ' CLng throws on text that is not a whole number, so completion needs a numeric
                ' production ID.
                PrintLabel_RearEndCover(CLng(txtProductionIDPS2.Text))
                StationFaultPS2 = False
                StationStatusPS2 = "NO PART"
                StationWaitingPickPS2 = False
                StationWaitingScanPS2 = False
                StationCompletePS2 = False
                ' Zeroing the scan ID and clearing the grid keep a later scan from matching a row
                ' of the finished part.
                StationScanItemIDPS2 = 0
                ClearPartPS2()
                UpdateStationDisplay()
                txtScanBarcodePS2.Enabled = True
                txtScanBarcodePS2.Focus()
            End If
        Else
            'No Part
            StationStatusPS2 = "NO PART"
            UpdateStationDisplay()
        End If
    End Sub
#End Region

#Region "Torque"
    Private Sub InitiateTorqueSequencePS2()
        StationTorqueCompletePS2 = True
    End Sub

    Private Sub CheckTorqueSequencePS2()
        StationTorqueCompletePS2 = False
    End Sub
#End Region

#Region "Part Actions"
    ''' <summary>
    ''' Cancel in the password dialog, or an empty production ID, leaves everything unchanged.
    ''' Otherwise the part completes regardless of missing picks, scans or torques.
    ''' </summary>
    Private Sub btnAcceptPartPS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptPartPS2.Click
        Dim sp As New SupervisorPassword
        Dim dr As DialogResult

        dr = sp.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            If txtProductionIDPS2.Text <> "" Then
                ' This matches the automatic completion except that the last argument is True and
                ' the lights of picks still pending are switched off.
                SaveProduction_RearEndCover(txtProductionIDPS2.Text, True, False, MDI.CURRENTUSER, True)
                AddPartToTotalGrid(dgTotalsPS2, txtSAPNumberPS2.Text, True)
                PrintLabel_RearEndCover(CLng(txtProductionIDPS2.Text))
                TurnOffPTL(dgPS2)
                StationFaultPS2 = False
                StationStatusPS2 = "NO PART"
                StationWaitingPickPS2 = False
                StationWaitingScanPS2 = False
                StationCompletePS2 = False
                StationScanItemIDPS2 = 0
                ClearPartPS2()
                UpdateStationDisplay()
                txtScanBarcodePS2.Enabled = True
                txtScanBarcodePS2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Compared with accept, the second and third flags are swapped, the part is counted as False
    ''' in the totals and no label is printed.
    ''' </summary>
    Private Sub btnRejectPartPS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRejectPartPS2.Click
        Dim sp As New SupervisorPassword
        Dim dr As DialogResult

        dr = sp.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            If txtProductionIDPS2.Text <> "" Then
                SaveProduction_RearEndCover(txtProductionIDPS2.Text, False, True, MDI.CURRENTUSER, False)
                AddPartToTotalGrid(dgTotalsPS2, txtSAPNumberPS2.Text, False)
                TurnOffPTL(dgPS2)
                StationFaultPS2 = False
                StationStatusPS2 = "NO PART"
                StationWaitingPickPS2 = False
                StationWaitingScanPS2 = False
                StationCompletePS2 = False
                StationScanItemIDPS2 = 0
                ClearPartPS2()
                UpdateStationDisplay()
                txtScanBarcodePS2.Enabled = True
                txtScanBarcodePS2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resetting totals is also supervisor-gated and leaves the current part and station flags
    ''' untouched.
    ''' </summary>
    Private Sub btnResetTotalsPS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetTotalsPS2.Click
        Dim sp As New SupervisorPassword
        Dim dr As DialogResult

        dr = sp.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            ResetPartTotalGrid(dgTotalsPS2)
        End If
    End Sub
#End Region

#Region " FlexLine Parts "


    Private Sub txtScanBarcodePS1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtScanBarcodePS1.TextChanged

    End Sub
    Public Delegate Sub SetTextCallback(ByVal ClientIPAddress As String, ByVal port As Integer, ByVal data As Byte())

#End Region

End Class
