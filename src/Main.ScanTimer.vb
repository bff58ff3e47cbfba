' Polls plant inputs and outputs on each tick of tmrScan and moves six pick-to-light stations
' forward: four AS stations, then PS1 and PS2, each with its own grids, address text boxes and
' station flags held on the form. For a station waiting for a pick, each sensor address in its
' input grid is read. An active sensor is matched against the station's item grid: a match is
' recorded and may switch the station to waiting for a scan, and no match raises a wrong-pick
' fault. For each AS station the tick then resets the station once its cart has cleared and runs
' the torque sequence while torque is awaited. The tick ends with a display refresh and by driving
' the final station's cart stop from two inputs, and because all state is kept in form members,
' each tick continues from where the last one stopped.
Partial Public Class Main
    Inherits Form


    ''' <summary>
    ''' All stations are handled in one pass in a fixed order and no block returns early, so every
    ''' station is polled on every tick even after an earlier station has faulted.
    ''' </summary>
    Private Sub tmrScan_Tick(sender As Object, e As EventArgs) Handles tmrScan.Tick
        '*********************************************************************************************************************************************************************************************************************************
        Dim code As String
        Dim UnLoadCurrentPart As Boolean
        Dim ItemFound As Boolean
        Dim Good As Boolean
        Dim WrongPick As Boolean

        ' One pair of loop counters per station: the first walks the sensor grid and the second
        ' walks the item grid, from i and j for AS1 through s and t for PS2.
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer
        Dim n As Integer
        Dim o As Integer
        Dim p As Integer
        Dim q As Integer
        Dim r As Integer
        Dim s As Integer
        Dim t As Integer

        ' code, ItemFound and Good are shared by all six blocks, but each is overwritten before it
        ' is read in a block, so nothing carries from one station to the next.
        ItemFound = False
        code = ""
        Good = False
        WrongPick = False
        ' These flags are set once per tick. UnLoadCurrentPart is cleared again before each
        ' station's pick check, so a sensor at one station does not hold another's fault.
        UnLoadCurrentPart = False

        'HANDLESTATION4
        '*********************************************************************************************************************************************************************************************************************************

        If StationWaitingPickAS1 Then
            ' Each row of AS1's sensor grid is one input address to poll; a row whose first cell
            ' is Nothing is skipped.
            For i = 0 To dgStationPTLInputsAS1.RowCount - 1
                If Not dgStationPTLInputsAS1.Rows(i).Cells(0).Value Is Nothing Then
                    code = dgStationPTLInputsAS1.Rows(i).Cells(0).Value
                    ' The address string itself is both what is read and what is compared with
                    ' column 11 of the item grid below, so the two grids must hold the same text
                    ' for a match.
                    ItemFound = IO.ReadInput(code)
                    If ItemFound Then
                        ' Any active sensor marks the part as being worked on, which keeps the
                        ' fault-clearing step after this loop from running this tick.
                        UnLoadCurrentPart = True
                        Good = False
                        ' find each item that is needed 
                        For j = 0 To dgAS1.RowCount - 1
                            ' A row matches only when column 9 is "YES", column 11 equals the
                            ' active sensor's address and the light output named in column 12
                            ' reads on. The last join is And, not AndAlso, so the column 12 output
                            ' is read for every row whatever column 9 holds. For example, a sensor
                            ' address read on, with row 2 holding "YES", that same address and a
                            ' lit output, credits row 2 and stops the search there.
                            If dgAS1.Rows(j).Cells(9).Value = "YES" AndAlso code = dgAS1.Rows(j).Cells(11).Value And CBool(IO.ReadOutput(dgAS1.Rows(j).Cells(12).Value)) Then
                                dgAS1.Rows(j).Cells(14).Value = True
                                Good = True
                                ' The green back colour serves as a marker: the reset request goes
                                ' out only on the first tick the row matches, not on every later
                                ' tick while the sensor stays on.
                                If dgAS1.Rows(j).Cells(9).Style.BackColor <> Color.Green Then
                                    'force reset
                                    IO.TurnOffOutputWhenInputGoesOff(dgAS1.Rows(j).Cells(11).Value, dgAS1.Rows(j).Cells(12).Value)
                                End If
                                dgAS1.Rows(j).Cells(9).Style.BackColor = Color.Green
                                'record item unpicks data
                                dgAS1.Rows(j).Cells(13).Value = SaveProductionDetail_PTL(txtProductionIDAS1.Text, dgAS1.Rows(j).Cells(13).Value, txtStationIDAS1.Text, dgAS1.Rows(j).Cells(7).Value, MDI.CURRENTUSER)
                                ' Column 10 "YES" means the item needs a barcode scan: the station
                                ' leaves pick mode, stores the row ID from column 0, turns the
                                ' row's light off through the temporary lights grid and moves
                                ' focus to the item scan box. Otherwise CheckStationStatusAS1 sets
                                ' the next state.
                                If dgAS1.Rows(j).Cells(10).Value = "YES" Then
                                    StationScanItemIDAS1 = dgAS1.Rows(j).Cells(0).Value
                                    StationWaitingPickAS1 = False
                                    StationWaitingScanAS1 = True
                                    StationStatusAS1 = "WAITING SCAN"
                                    TurnOffPTLTemp(dgAS1, dgPTLLightsTempAS1, j)
                                    txtScanItemAS1.Focus()
                                Else
                                    CheckStationStatusAS1()
                                End If
                                ' Only one item row is credited per active sensor, and the first
                                ' match in grid order wins.
                                Exit For
                            End If
                        Next
                        ' No enabled, lit row uses this sensor's address, so the station faults
                        ' and the sensor loop stops; sensors listed after this one are not read
                        ' this tick.
                        If Not Good Then
                            WrongPick = True
                            StationFaultAS1 = True
                            StationStatusAS1 = "WRONG PART PICKED"
                            IO.WriteOutput(txtFaultAddressAS1.Text, StationFaultAS1, False)
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Reached only when no sensor read on this tick: the fault is cleared and written out
            ' and the status is checked again. A wrong-pick fault therefore lasts only while the
            ' offending sensor stays on.
            If Not UnLoadCurrentPart Then
                StationFaultAS1 = False
                IO.WriteOutput(txtFaultAddressAS1.Text, StationFaultAS1, False)
                CheckStationStatusAS1()
            End If
        End If

        ' Station reset: when the cart-clear input is on while the cart-release output is off, the
        ' flags and scan item ID return to idle values, the part is cleared, the barcode box is
        ' re-enabled and the release output is turned on. As long as that output then reads back
        ' on, the first test fails on later ticks, so the reset runs once per cart. It runs
        ' whether or not the station is waiting for a pick, and after the pick block, so it
        ' overrides that block's result in the same tick.
        If Not CBool(IO.ReadOutput(txtCartReleaseAddressAS1.Text)) And CBool(IO.ReadInput(txtCartClearAddressAS1.Text)) Then
            StationFaultAS1 = False
            StationStatusAS1 = "NO PART"
            StationWaitingPickAS1 = False
            StationWaitingScanAS1 = False
            StationWaitingTorqueAS1 = False
            StationCompleteAS1 = False
            StationScanItemIDAS1 = 0
            ClearPartAS1()
            ' The display refresh comes after the part is cleared and the flags are reset, so it
            ' shows the idle station.
            UpdateStationDisplay()
            txtScanBarcodeAS1.Enabled = True
            txtScanBarcodeAS1.Focus()
            ' Release is written last, once the station state is already idle.
            IO.WriteOutput(txtCartReleaseAddressAS1.Text, True, False)
        End If
        ' Torque is polled only while the station waits for it and StationTorqueCompleteAS1 is
        ' false; the reset above leaves that flag as it is.
        If StationWaitingTorqueAS1 And Not StationTorqueCompleteAS1 Then
            CheckTorqueSequenceAS1()
        End If

        'HANDLESTATION5
        '*********************************************************************************************************************************************************************************************************************************

        If StationWaitingPickAS2 Then
            ' AS2 through AS4 repeat the AS1 logic with their own grids, flags and addresses. The
            ' flag is cleared here because the AS1 block may have set it this tick.
            UnLoadCurrentPart = False
            For k = 0 To dgStationPTLInputsAS2.RowCount - 1
                If Not dgStationPTLInputsAS2.Rows(k).Cells(0).Value Is Nothing Then
                    code = dgStationPTLInputsAS2.Rows(k).Cells(0).Value
                    ItemFound = IO.ReadInput(code)
                    If ItemFound Then
                        UnLoadCurrentPart = True
                        Good = False
                        ' find each item that is needed 
                        For l = 0 To dgAS2.RowCount - 1
                            ' Same three-part match as AS1, and the column 12 output is again read
                            ' for every row.
                            If dgAS2.Rows(l).Cells(9).Value = "YES" AndAlso code = dgAS2.Rows(l).Cells(11).Value And CBool(IO.ReadOutput(dgAS2.Rows(l).Cells(12).Value)) Then
                                dgAS2.Rows(l).Cells(14).Value = True
                                Good = True
                                If dgAS2.Rows(l).Cells(9).Style.BackColor <> Color.Green Then
                                    'force reset
                                    IO.TurnOffOutputWhenInputGoesOff(dgAS2.Rows(l).Cells(11).Value, dgAS2.Rows(l).Cells(12).Value)
                                End If
                                dgAS2.Rows(l).Cells(9).Style.BackColor = Color.Green
                                'record item unpicks data
                                dgAS2.Rows(l).Cells(13).Value = SaveProductionDetail_PTL(txtProductionIDAS2.Text, dgAS2.Rows(l).Cells(13).Value, txtStationIDAS2.Text, dgAS2.Rows(l).Cells(7).Value, MDI.CURRENTUSER)
                                If dgAS2.Rows(l).Cells(10).Value = "YES" Then
                                    StationScanItemIDAS2 = dgAS2.Rows(l).Cells(0).Value
                                    StationWaitingPickAS2 = False
                                    StationWaitingScanAS2 = True
                                    StationStatusAS2 = "WAITING SCAN"
                                    TurnOffPTLTemp(dgAS2, dgPTLLightsTempAS2, l)
                                    txtScanItemAS2.Focus()
                                Else
                                    CheckStationStatusAS2()
                                End If
                                Exit For
                            End If
                        Next
                        ' A wrong pick at AS2 faults only AS2; the stations after it are still
                        ' handled this tick.
                        If Not Good Then
                            WrongPick = True
                            StationFaultAS2 = True
                            StationStatusAS2 = "WRONG PART PICKED"
                            IO.WriteOutput(txtFaultAddressAS2.Text, StationFaultAS2, False)
                            Exit For
                        End If
                    End If
                End If
            Next
            ' AS2's fault clears on the first tick that none of its sensors reads on.
            If Not UnLoadCurrentPart Then
                StationFaultAS2 = False
                IO.WriteOutput(txtFaultAddressAS2.Text, StationFaultAS2, False)
                CheckStationStatusAS2()
            End If
        End If

        ' Same one-shot reset as AS1, keyed on AS2's own release output and clear input.
        If Not CBool(IO.ReadOutput(txtCartReleaseAddressAS2.Text)) And CBool(IO.ReadInput(txtCartClearAddressAS2.Text)) Then
            StationFaultAS2 = False
            StationStatusAS2 = "NO PART"
            StationWaitingPickAS2 = False
            StationWaitingScanAS2 = False
            StationWaitingTorqueAS2 = False
            StationCompleteAS2 = False
            StationScanItemIDAS2 = 0
            ClearPartAS2()
            UpdateStationDisplay()
            txtScanBarcodeAS2.Enabled = True
            txtScanBarcodeAS2.Focus()

            IO.WriteOutput(txtCartReleaseAddressAS2.Text, True, False)
        End If
        ' AS2 torque is polled under the same two flags as AS1.
        If StationWaitingTorqueAS2 And Not StationTorqueCompleteAS2 Then
            CheckTorqueSequenceAS2()
        End If

        'HANDLESTATION6
        '*********************************************************************************************************************************************************************************************************************************

        If StationWaitingPickAS3 Then
            ' Cleared again so that a sensor active at AS1 or AS2 cannot block the fault clear at
            ' AS3.
            UnLoadCurrentPart = False
            For m = 0 To dgStationPTLInputsAS3.RowCount - 1
                If Not dgStationPTLInputsAS3.Rows(m).Cells(0).Value Is Nothing Then
                    code = dgStationPTLInputsAS3.Rows(m).Cells(0).Value
                    ItemFound = IO.ReadInput(code)
                    If ItemFound Then
                        UnLoadCurrentPart = True
                        Good = False
                        ' find each item that is needed 
                        For n = 0 To dgAS3.RowCount - 1
                            ' The item row must be enabled, carry this sensor's address and have
                            ' its light output on.
                            If dgAS3.Rows(n).Cells(9).Value = "YES" AndAlso code = dgAS3.Rows(n).Cells(11).Value And CBool(IO.ReadOutput(dgAS3.Rows(n).Cells(12).Value)) Then
                                dgAS3.Rows(n).Cells(14).Value = True
                                Good = True
                                If dgAS3.Rows(n).Cells(9).Style.BackColor <> Color.Green Then
                                    'force reset
                                    IO.TurnOffOutputWhenInputGoesOff(dgAS3.Rows(n).Cells(11).Value, dgAS3.Rows(n).Cells(12).Value)
                                End If
                                dgAS3.Rows(n).Cells(9).Style.BackColor = Color.Green
                                'record item unpicks data
                                dgAS3.Rows(n).Cells(13).Value = SaveProductionDetail_PTL(txtProductionIDAS3.Text, dgAS3.Rows(n).Cells(13).Value, txtStationIDAS3.Text, dgAS3.Rows(n).Cells(7).Value, MDI.CURRENTUSER)
                                If dgAS3.Rows(n).Cells(10).Value = "YES" Then
                                    StationScanItemIDAS3 = dgAS3.Rows(n).Cells(0).Value
                                    StationWaitingPickAS3 = False
                                    StationWaitingScanAS3 = True
                                    StationStatusAS3 = "WAITING SCAN"
                                    TurnOffPTLTemp(dgAS3, dgPTLLightsTempAS3, n)
                                    txtScanItemAS3.Focus()
                                Else
                                    CheckStationStatusAS3()
                                End If
                                Exit For
                            End If
                        Next
                        If Not Good Then
                            WrongPick = True
                            StationFaultAS3 = True
                            StationStatusAS3 = "WRONG PART PICKED"
                            IO.WriteOutput(txtFaultAddressAS3.Text, StationFaultAS3, False)
                            Exit For
                        End If
                    End If
                End If
            Next
            ' With no sensor active at AS3, its fault output is written off and its status
            ' rechecked.
            If Not UnLoadCurrentPart Then
                StationFaultAS3 = False
                IO.WriteOutput(txtFaultAddressAS3.Text, StationFaultAS3, False)
                CheckStationStatusAS3()
            End If
        End If

        ' AS3 reset, using the same once-per-cart logic as AS1 on AS3's own addresses.
        If Not CBool(IO.ReadOutput(txtCartReleaseAddressAS3.Text)) And CBool(IO.ReadInput(txtCartClearAddressAS3.Text)) Then
            StationFaultAS3 = False
            StationStatusAS3 = "NO PART"
            StationWaitingPickAS3 = False
            StationWaitingScanAS3 = False
            StationWaitingTorqueAS3 = False
            StationCompleteAS3 = False
            StationScanItemIDAS3 = 0
            ClearPartAS3()
            UpdateStationDisplay()
            txtScanBarcodeAS3.Enabled = True
            txtScanBarcodeAS3.Focus()

            IO.WriteOutput(txtCartReleaseAddressAS3.Text, True, False)
        End If
        ' Runs after the reset test, so on a reset tick the waiting-torque flag is already false
        ' and no torque check runs.
        If StationWaitingTorqueAS3 And Not StationTorqueCompleteAS3 Then
            CheckTorqueSequenceAS3()
        End If

        'HANDLESTATION7
        '*********************************************************************************************************************************************************************************************************************************

        If StationWaitingPickAS4 Then
            ' AS4 starts from a cleared flag, like every station after AS1.
            UnLoadCurrentPart = False
            For o = 0 To dgStationPTLInputsAS4.RowCount - 1
                If Not dgStationPTLInputsAS4.Rows(o).Cells(0).Value Is Nothing Then
                    code = dgStationPTLInputsAS4.Rows(o).Cells(0).Value
                    ItemFound = IO.ReadInput(code)
                    If ItemFound Then
                        UnLoadCurrentPart = True
                        Good = False
                        ' find each item that is needed 
                        For p = 0 To dgAS4.RowCount - 1
                            ' The first enabled, lit row with this address is the one credited.
                            If dgAS4.Rows(p).Cells(9).Value = "YES" AndAlso code = dgAS4.Rows(p).Cells(11).Value And CBool(IO.ReadOutput(dgAS4.Rows(p).Cells(12).Value)) Then
                                dgAS4.Rows(p).Cells(14).Value = True
                                Good = True
                                If dgAS4.Rows(p).Cells(9).Style.BackColor <> Color.Green Then
                                    'force reset
                                    IO.TurnOffOutputWhenInputGoesOff(dgAS4.Rows(p).Cells(11).Value, dgAS4.Rows(p).Cells(12).Value)
                                End If
                                dgAS4.Rows(p).Cells(9).Style.BackColor = Color.Green
                                'record item unpicks data
                                dgAS4.Rows(p).Cells(13).Value = SaveProductionDetail_PTL(txtProductionIDAS4.Text, dgAS4.Rows(p).Cells(13).Value, txtStationIDAS4.Text, dgAS4.Rows(p).Cells(7).Value, MDI.CURRENTUSER)
                                If dgAS4.Rows(p).Cells(10).Value = "YES" Then
                                    StationScanItemIDAS4 = dgAS4.Rows(p).Cells(0).Value
                                    StationWaitingPickAS4 = False
                                    StationWaitingScanAS4 = True
                                    StationStatusAS4 = "WAITING SCAN"
                                    TurnOffPTLTemp(dgAS4, dgPTLLightsTempAS4, p)
                                    txtScanItemAS4.Focus()
                                Else
                                    CheckStationStatusAS4()
                                End If
                                Exit For
                            End If
                        Next
                        If Not Good Then
                            WrongPick = True
                            StationFaultAS4 = True
                            StationStatusAS4 = "WRONG PART PICKED"
                            IO.WriteOutput(txtFaultAddressAS4.Text, StationFaultAS4, False)
                            Exit For
                        End If
                    End If
                End If
            Next
            ' The fault clears only after the AS4 sensors are all off.
            If Not UnLoadCurrentPart Then
                StationFaultAS4 = False
                IO.WriteOutput(txtFaultAddressAS4.Text, StationFaultAS4, False)
                CheckStationStatusAS4()
            End If
        End If

        ' AS4 reset; the release output is written only after the station is idle.
        If Not CBool(IO.ReadOutput(txtCartReleaseAddressAS4.Text)) And CBool(IO.ReadInput(txtCartClearAddressAS4.Text)) Then
            StationFaultAS4 = False
            StationStatusAS4 = "NO PART"
            StationWaitingPickAS4 = False
            StationWaitingScanAS4 = False
            StationWaitingTorqueAS4 = False
            StationCompleteAS4 = False
            StationScanItemIDAS4 = 0
            ClearPartAS4()
            UpdateStationDisplay()
            txtScanBarcodeAS4.Enabled = True
            txtScanBarcodeAS4.Focus()

            IO.WriteOutput(txtCartReleaseAddressAS4.Text, True, False)
        End If
        ' AS4 torque polling, guarded like the others.
        If StationWaitingTorqueAS4 And Not StationTorqueCompleteAS4 Then
            CheckTorqueSequenceAS4()
        End If

        'HANDLESTATION8
        '*********************************************************************************************************************************************************************************************************************************

        If StationWaitingPickPS1 Then
            ' PS1 uses the same pick logic, plus the exit check at the top of the sensor loop.
            UnLoadCurrentPart = False
            For q = 0 To dgStationPTLInputsPS1.RowCount - 1
                ' A pick that completes the part clears it; sensors listed again (links sharing a
                ' bin) must not then fault on the empty grid.
                If Not StationWaitingPickPS1 Then Exit For
                If Not dgStationPTLInputsPS1.Rows(q).Cells(0).Value Is Nothing Then
                    code = dgStationPTLInputsPS1.Rows(q).Cells(0).Value
                    ItemFound = IO.ReadInput(code)
                    If ItemFound Then
                        UnLoadCurrentPart = True
                        Good = False
                        ' find each item that is needed 
                        For r = 0 To dgPS1.RowCount - 1
                            ' Same match rule as the AS stations, applied to PS1's item grid.
                            If dgPS1.Rows(r).Cells(9).Value = "YES" AndAlso code = dgPS1.Rows(r).Cells(11).Value And CBool(IO.ReadOutput(dgPS1.Rows(r).Cells(12).Value)) Then
                                dgPS1.Rows(r).Cells(14).Value = True
                                Good = True
                                If dgPS1.Rows(r).Cells(9).Style.BackColor <> Color.Green Then
                                    'force reset
                                    IO.TurnOffOutputWhenInputGoesOff(dgPS1.Rows(r).Cells(11).Value, dgPS1.Rows(r).Cells(12).Value)
                                End If
                                dgPS1.Rows(r).Cells(9).Style.BackColor = Color.Green
                                'record item unpicks data
                                dgPS1.Rows(r).Cells(13).Value = SaveProductionDetail_PTL_RightSideTrimPlate(txtProductionIDPS1.Text, dgPS1.Rows(r).Cells(13).Value, txtStationIDPS1.Text, dgPS1.Rows(r).Cells(7).Value, MDI.CURRENTUSER)
                                ' When the credited row needs a scan, pick mode ends here, and the
                                ' check at the top of the loop stops any further sensor rows.
                                If dgPS1.Rows(r).Cells(10).Value = "YES" Then
                                    StationScanItemIDPS1 = dgPS1.Rows(r).Cells(0).Value
                                    StationWaitingPickPS1 = False
                                    StationWaitingScanPS1 = True
                                    StationStatusPS1 = "WAITING SCAN"
                                    TurnOffPTLTemp(dgPS1, dgPTLLightsTempPS1, r)
                                    txtScanItemPS1.Focus()
                                Else
                                    CheckStationStatusPS1()
                                End If
                                Exit For
                            End If
                        Next
                        If Not Good Then
                            WrongPick = True
                            StationFaultPS1 = True
                            StationStatusPS1 = "WRONG PART PICKED"
                            IO.WriteOutput(txtFaultAddressPS1.Text, StationFaultPS1, False)
                            Exit For
                        End If
                    End If
                End If
            Next
            ' After this point PS1 and PS2 are handled only by their pick blocks; the handler runs
            ' no cart-clear test or torque check for them.
            If Not UnLoadCurrentPart Then
                StationFaultPS1 = False
                IO.WriteOutput(txtFaultAddressPS1.Text, StationFaultPS1, False)
                CheckStationStatusPS1()
            End If
        End If

        ' PS2 matches PS1, including the exit check on StationWaitingPickPS2 before each sensor
        ' row, and saves through its own routine.
        If StationWaitingPickPS2 Then
            UnLoadCurrentPart = False
            For s = 0 To dgStationPTLInputsPS2.RowCount - 1
                If Not StationWaitingPickPS2 Then Exit For
                If Not dgStationPTLInputsPS2.Rows(s).Cells(0).Value Is Nothing Then
                    code = dgStationPTLInputsPS2.Rows(s).Cells(0).Value
                    ItemFound = IO.ReadInput(code)
                    If ItemFound Then
                        UnLoadCurrentPart = True
                        Good = False
                        ' find each item that is needed 
                        For t = 0 To dgPS2.RowCount - 1
                            If dgPS2.Rows(t).Cells(9).Value = "YES" AndAlso code = dgPS2.Rows(t).Cells(11).Value And CBool(IO.ReadOutput(dgPS2.Rows(t).Cells(12).Value)) Then
                                dgPS2.Rows(t).Cells(14).Value = True
                                Good = True
                                If dgPS2.Rows(t).Cells(9).Style.BackColor <> Color.Green Then
                                    'force reset
                                    IO.TurnOffOutputWhenInputGoesOff(dgPS2.Rows(t).Cells(11).Value, dgPS2.Rows(t).Cells(12).Value)
                                End If
                                dgPS2.Rows(t).Cells(9).Style.BackColor = Color.Green
                                'record item unpicks data
                                dgPS2.Rows(t).Cells(13).Value = SaveProductionDetail_PTL_RearEndCover(txtProductionIDPS2.Text, dgPS2.Rows(t).Cells(13).Value, txtStationIDPS2.Text, dgPS2.Rows(t).Cells(7).Value, MDI.CURRENTUSER)
                                If dgPS2.Rows(t).Cells(10).Value = "YES" Then
                                    StationScanItemIDPS2 = dgPS2.Rows(t).Cells(0).Value
                                    StationWaitingPickPS2 = False
                                    StationWaitingScanPS2 = True
                                    StationStatusPS2 = "WAITING SCAN"
                                    TurnOffPTLTemp(dgPS2, dgPTLLightsTempPS2, t)
                                    txtScanItemPS2.Focus()
                                Else
                                    CheckStationStatusPS2()
                                End If
                                Exit For
                            End If
                        Next
                        ' A wrong pick faults PS2 and stops its sensor loop, in the same way as
                        ' the other stations.
                        If Not Good Then
                            WrongPick = True
                            StationFaultPS2 = True
                            StationStatusPS2 = "WRONG PART PICKED"
                            IO.WriteOutput(txtFaultAddressPS2.Text, StationFaultPS2, False)
                            Exit For
                        End If
                    End If
                End If
            Next
            If Not UnLoadCurrentPart Then
                StationFaultPS2 = False
                IO.WriteOutput(txtFaultAddressPS2.Text, StationFaultPS2, False)
                CheckStationStatusPS2()
            End If
        End If
        ' A final refresh after all six stations, so status strings set in the pick blocks show
        ' even on ticks where no reset ran.
        UpdateStationDisplay()

        ' Final station cart stop: a test-pass input writes the stop output off. Both inputs are
        ' tested on every tick.
        If IO.ReadInput(MDI.FINALSTATIONTESTPASSINPUTADDRESS) Then
            IO.WriteOutput(MDI.FINALSTATIONCARTSTOPOUTPUTADDRESS, False, False)
        End If
        ' The cart sensor is written second, so when both inputs are on in the same tick the stop
        ' output ends on; with only the test-pass input on, it ends off.
        If IO.ReadInput(MDI.FINALSTATIONCARTSENSORINPUTADDRESS) Then
            IO.WriteOutput(MDI.FINALSTATIONCARTSTOPOUTPUTADDRESS, True, False)
        End If
    End Sub

End Class
