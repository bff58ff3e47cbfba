Imports System.Data
Imports System.Data.SqlClient
Partial Public Class Main
  Inherits Form

  ''' <summary>
  ''' Handles one message from a station PC: the bytes are decoded, parsed into an ActionObject, and
  ''' dispatched first on its Action and then on its StationID. IDs "1" to "4" are assembly stations
  ''' AS1 to AS4, "5" is PS1 and "6" is PS2. An action or station ID not listed here falls through
  ''' every Select Case, so nothing changes and no reply is sent.
  ''' </summary>
  Public Sub onDataReceived(ByVal ClientIPAddress As String, ByVal port As Integer, ByVal data As Byte())
    ' The network layer may call this from a thread other than the form's. In that case the method
    ' re-enters itself on the UI thread through Invoke with the same three arguments. Invoke waits
    ' until that call finishes. On the second pass InvokeRequired is False, so the Else branch can
    ' safely touch the controls.
    If InvokeRequired Then
      Dim d As New SetTextCallback(AddressOf onDataReceived)
      Invoke(d, New Object() {ClientIPAddress, port, data})
    Else
      ' The whole payload is read as one ASCII string, and any byte above 127 becomes '?'. The
      ' parsing of fields such as Action, StationID and Port is left to ActionObject.
      Dim buffer As String = System.Text.Encoding.ASCII.GetString(data)
      Dim scanObject = New ActionObject(buffer)

      Select Case scanObject.Action
        ' Sends the station's current screen state back to the sender. It goes to the sender's IP,
        ' but on the port carried inside the message, not the port the data arrived from. CInt
        ' raises an exception if that Port field is not numeric.
        Case "GET STATUS"
          Select Case scanObject.StationID
            Case "1"
              ' The snapshot holds the status text and colours, the SAP number, whether each scan
              ' box is enabled, which scan comes next and the cart stop button caption. The next
              ' scan is "Item" while StationWaitingScanAS1 is set and "Part" otherwise. The client
              ' can rebuild the same red, yellow or green look that UpdateStationDisplay gives the
              ' label.
              Dim station As StatusObject = New StatusObject(lblStatusAS1.Text, txtSAPNumberAS1.Text, lblStatusAS1.BackColor, lblStatusAS1.ForeColor, txtScanBarcodeAS1.Enabled, txtScanBadgeAS1.Enabled, txtScanItemAS1.Enabled, IIf(StationWaitingScanAS1, "Item", "Part"), btnReleaseCarriageAS1.Text)
              communication.SendData(ClientIPAddress, CInt(scanObject.Port), System.Text.Encoding.ASCII.GetBytes(station.ToString))
            Case "2"
              Dim station As StatusObject = New StatusObject(lblStatusAS2.Text, txtSAPNumberAS2.Text, lblStatusAS2.BackColor, lblStatusAS2.ForeColor, txtScanBarcodeAS2.Enabled, txtScanBadgeAS2.Enabled, txtScanItemAS2.Enabled, IIf(StationWaitingScanAS2, "Item", "Part"), btnReleaseCarriageAS2.Text)
              communication.SendData(ClientIPAddress, CInt(scanObject.Port), System.Text.Encoding.ASCII.GetBytes(station.ToString))
            Case "3"
              Dim station As StatusObject = New StatusObject(lblStatusAS3.Text, txtSAPNumberAS3.Text, lblStatusAS3.BackColor, lblStatusAS3.ForeColor, txtScanBarcodeAS3.Enabled, txtScanBadgeAS3.Enabled, txtScanItemAS3.Enabled, IIf(StationWaitingScanAS3, "Item", "Part"), btnReleaseCarriageAS3.Text)
              communication.SendData(ClientIPAddress, CInt(scanObject.Port), System.Text.Encoding.ASCII.GetBytes(station.ToString))
            Case "4"
              Dim station As StatusObject = New StatusObject(lblStatusAS4.Text, txtSAPNumberAS4.Text, lblStatusAS4.BackColor, lblStatusAS4.ForeColor, txtScanBarcodeAS4.Enabled, txtScanBadgeAS4.Enabled, txtScanItemAS4.Enabled, IIf(StationWaitingScanAS4, "Item", "Part"), btnReleaseCarriageAS4.Text)
              communication.SendData(ClientIPAddress, CInt(scanObject.Port), System.Text.Encoding.ASCII.GetBytes(station.ToString))
            ' Stations 5 and 6 send an empty string in the last field, because cart stop captions
            ' exist only for stations 1 to 4 here.
            Case "5"
              Dim station As StatusObject = New StatusObject(lblStatusPS1.Text, txtSAPNumberPS1.Text, lblStatusPS1.BackColor, lblStatusPS1.ForeColor, txtScanBarcodePS1.Enabled, txtScanBadgePS1.Enabled, txtScanItemPS1.Enabled, IIf(StationWaitingScanPS1, "Item", "Part"), "")
              communication.SendData(ClientIPAddress, CInt(scanObject.Port), System.Text.Encoding.ASCII.GetBytes(station.ToString))
            Case "6"
              Dim station As StatusObject = New StatusObject(lblStatusPS2.Text, txtSAPNumberPS2.Text, lblStatusPS2.BackColor, lblStatusPS2.ForeColor, txtScanBarcodePS2.Enabled, txtScanBadgePS2.Enabled, txtScanItemPS2.Enabled, IIf(StationWaitingScanPS2, "Item", "Part"), "")
              communication.SendData(ClientIPAddress, CInt(scanObject.Port), System.Text.Encoding.ASCII.GetBytes(station.ToString))
          End Select
        ' A remote part scan carries both the part barcode and the operator badge.
        Case "PART SCAN"
          Select Case scanObject.StationID
            Case "1"
              ' The two text boxes are filled before the station's part-scan routine is called, so
              ' that routine runs with the remote values already in the controls, just as if they
              ' had been typed on this form.
              txtScanBarcodeAS1.Text = scanObject.PartScanData
              txtScanBadgeAS1.Text = scanObject.BadgeScanData
              ProcessPartScanAS1()
            Case "2"
              txtScanBarcodeAS2.Text = scanObject.PartScanData
              txtScanBadgeAS2.Text = scanObject.BadgeScanData
              ProcessPartScanAS2()
            Case "3"
              txtScanBarcodeAS3.Text = scanObject.PartScanData
              txtScanBadgeAS3.Text = scanObject.BadgeScanData
              ProcessPartScanAS3()
            Case "4"
              txtScanBarcodeAS4.Text = scanObject.PartScanData
              txtScanBadgeAS4.Text = scanObject.BadgeScanData
              ProcessPartScanAS4()
            Case "5"
              txtScanBarcodePS1.Text = scanObject.PartScanData
              txtScanBadgePS1.Text = scanObject.BadgeScanData
              ProcessPartScanPS1()
            Case "6"
              txtScanBarcodePS2.Text = scanObject.PartScanData
              txtScanBadgePS2.Text = scanObject.BadgeScanData
              ProcessPartScanPS2()
          End Select
        ' An item scan carries only the item data. It is written into the station's item box and
        ' then passed to that station's item-scan routine.
        Case "ITEM SCAN"
          Select Case scanObject.StationID
            Case "1"
              txtScanItemAS1.Text = scanObject.ItemScanData
              ProcessItemScanAS1()
            Case "2"
              txtScanItemAS2.Text = scanObject.ItemScanData
              ProcessItemScanAS2()
            Case "3"
              txtScanItemAS3.Text = scanObject.ItemScanData
              ProcessItemScanAS3()
            Case "4"
              txtScanItemAS4.Text = scanObject.ItemScanData
              ProcessItemScanAS4()
            Case "5"
              txtScanItemPS1.Text = scanObject.ItemScanData
              ProcessItemScanPS1()
            Case "6"
              txtScanItemPS2.Text = scanObject.ItemScanData
              ProcessItemScanPS2()
          End Select
        ' Clears the station's fault from the remote PC.
        Case "FAULT RESET"
          Select Case scanObject.StationID
            Case "1"
              StationFaultAS1 = False
              ' The fault output at the station's configured address is written with the now-False
              ' flag, so the physical fault signal follows the software flag.
              IO.WriteOutput(txtFaultAddressAS1.Text, StationFaultAS1, False)
              ' Runs after the flag is cleared so the station's status is worked out again without
              ' the fault. If nothing else is wrong, the label is no longer red.
              CheckStationStatusAS1()
            Case "2"
              StationFaultAS2 = False
              IO.WriteOutput(txtFaultAddressAS2.Text, StationFaultAS2, False)
              CheckStationStatusAS2()
            Case "3"
              StationFaultAS3 = False
              IO.WriteOutput(txtFaultAddressAS3.Text, StationFaultAS3, False)
              CheckStationStatusAS3()
            Case "4"
              StationFaultAS4 = False
              IO.WriteOutput(txtFaultAddressAS4.Text, StationFaultAS4, False)
              CheckStationStatusAS4()
            Case "5"
              StationFaultPS1 = False
              IO.WriteOutput(txtFaultAddressPS1.Text, StationFaultPS1, False)
              CheckStationStatusPS1()
            Case "6"
              StationFaultPS2 = False
              IO.WriteOutput(txtFaultAddressPS2.Text, StationFaultPS2, False)
              CheckStationStatusPS2()
          End Select
        ' Toggles the cart stop. The button caption is the only record of its state, and GET
        ' STATUS reports that same caption. Stations 5 and 6 have no case here, so a CART STOP for
        ' them is ignored.
        Case "CART STOP"
          Select Case scanObject.StationID
            Case "1"
              ' When the caption reads "Open Cart Stop", the release output is written False and
              ' the caption flips. Any other caption, including an unexpected one, writes True and
              ' resets the caption to "Open Cart Stop". Two messages in a row therefore return the
              ' output to where it started.
              If btnReleaseCarriageAS1.Text = "Open Cart Stop" Then
                IO.WriteOutput(txtCartReleaseAddressAS1.Text, False, False)
                btnReleaseCarriageAS1.Text = "Close Cart Stop"
              Else
                IO.WriteOutput(txtCartReleaseAddressAS1.Text, True, False)
                btnReleaseCarriageAS1.Text = "Open Cart Stop"
              End If
            Case "2"
              If btnReleaseCarriageAS2.Text = "Open Cart Stop" Then
                IO.WriteOutput(txtCartReleaseAddressAS2.Text, False, False)
                btnReleaseCarriageAS2.Text = "Close Cart Stop"
              Else
                IO.WriteOutput(txtCartReleaseAddressAS2.Text, True, False)
                btnReleaseCarriageAS2.Text = "Open Cart Stop"
              End If
            Case "3"
              If btnReleaseCarriageAS3.Text = "Open Cart Stop" Then
                IO.WriteOutput(txtCartReleaseAddressAS3.Text, False, False)
                btnReleaseCarriageAS3.Text = "Close Cart Stop"
              Else
                IO.WriteOutput(txtCartReleaseAddressAS3.Text, True, False)
                btnReleaseCarriageAS3.Text = "Open Cart Stop"
              End If
            Case "4"
              If btnReleaseCarriageAS4.Text = "Open Cart Stop" Then
                IO.WriteOutput(txtCartReleaseAddressAS4.Text, False, False)
                btnReleaseCarriageAS4.Text = "Close Cart Stop"
              Else
                IO.WriteOutput(txtCartReleaseAddressAS4.Text, True, False)
                btnReleaseCarriageAS4.Text = "Open Cart Stop"
              End If
          End Select
        ' Accept is ignored while the station's production ID box is empty, meaning no part is
        ' loaded.
        Case "ACCEPT PART"
          Select Case scanObject.StationID
            Case "1"
              If txtProductionIDAS1.Text <> "" Then
                ' For assembly stations the pick lights are switched off and every waiting flag is
                ' cleared before the record is saved. This stops the station from still asking for
                ' picks, scans or torque once the part is accepted.
                TurnOffPTL(dgAS1)
                StationStatusAS1 = "PART ACCEPT"
                StationWaitingPickAS1 = False
                StationWaitingScanAS1 = False
                StationWaitingTorqueAS1 = False
                ' The arguments True, False record a pass rather than a fail. Whether torque
                ' finished is passed on as it stands, along with the logged-in user. The matching
                ' reject call swaps the two flags and also turns the last argument to False.
                SaveProduction(txtProductionIDAS1.Text, txtStationIDAS1.Text, True, False, StationTorqueCompleteAS1, MDI.CURRENTUSER, True)
                ' The cart release output is written False after saving. The CART STOP handler
                ' writes this same value when the caption reads "Open Cart Stop".
                IO.WriteOutput(txtCartReleaseAddressAS1.Text, False, False)
                ' Adds to the pass count for this SAP number. AS stations keep their part and
                ' their StationComplete flag here, so the screen is not cleared at this point.
                AddPartToTotalGrid(dgTotalsAS1, txtSAPNumberAS1.Text, True)
              End If
            Case "2"
              If txtProductionIDAS2.Text <> "" Then
                TurnOffPTL(dgAS2)
                StationStatusAS2 = "PART ACCEPT"
                StationWaitingPickAS2 = False
                StationWaitingScanAS2 = False
                StationWaitingTorqueAS2 = False
                SaveProduction(txtProductionIDAS2.Text, txtStationIDAS2.Text, True, False, StationTorqueCompleteAS2, MDI.CURRENTUSER, True)
                IO.WriteOutput(txtCartReleaseAddressAS2.Text, False, False)
                AddPartToTotalGrid(dgTotalsAS2, txtSAPNumberAS2.Text, True)
              End If
            Case "3"
              If txtProductionIDAS3.Text <> "" Then
                TurnOffPTL(dgAS3)
                StationStatusAS3 = "PART ACCEPT"
                StationWaitingPickAS3 = False
                StationWaitingScanAS3 = False
                StationWaitingTorqueAS3 = False
                SaveProduction(txtProductionIDAS3.Text, txtStationIDAS3.Text, True, False, StationTorqueCompleteAS3, MDI.CURRENTUSER, True)
                IO.WriteOutput(txtCartReleaseAddressAS3.Text, False, False)
                AddPartToTotalGrid(dgTotalsAS3, txtSAPNumberAS3.Text, True)
              End If
            Case "4"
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
            ' Pre/post stations finish the whole cycle in one step: save, count, print a label,
            ' then reset the station for the next part.
            Case "5"
              If txtProductionIDPS1.Text <> "" Then
                ' Saving, counting and printing come before the reset further down, so they still
                ' use the production ID and SAP number of the part on the station.
                SaveProduction_RightSideTrimPlate(txtProductionIDPS1.Text, True, False, MDI.CURRENTUSER, True)
                AddPartToTotalGrid(dgTotalsPS1, txtSAPNumberPS1.Text, True)
                PrintLabel_RightSideTrimPlate(txtProductionIDPS1.Text)
                TurnOffPTL(dgPS1)
                ' The fault is cleared and StationComplete is set False, so UpdateStationDisplay
                ' takes its yellow branch. It shows a yellow "NO PART" label instead of keeping
                ' red or green.
                StationFaultPS1 = False
                StationStatusPS1 = "NO PART"
                StationWaitingPickPS1 = False
                StationWaitingScanPS1 = False
                StationCompletePS1 = False
                ' Resets the item scan position so the next part starts again from its first item.
                StationScanItemIDPS1 = 0
                ClearPartPS1()
                UpdateStationDisplay()
                ' The barcode box is re-enabled and focused so the next part barcode can be
                ' scanned straight away at this PC.
                txtScanBarcodePS1.Enabled = True
                txtScanBarcodePS1.Focus()
              End If
            Case "6"
              If txtProductionIDPS2.Text <> "" Then
                SaveProduction_RearEndCover(txtProductionIDPS2.Text, True, False, MDI.CURRENTUSER, True)
                AddPartToTotalGrid(dgTotalsPS2, txtSAPNumberPS2.Text, True)
                ' The rear end cover gets its label only on accept, just as the trim plate does at
                ' station 5. The reject branch below prints nothing.
                PrintLabel_RearEndCover(txtProductionIDPS2.Text)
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
          End Select
        ' Mirrors ACCEPT PART with the pass and fail flags swapped. It has the same empty
        ' production ID guard.
        Case "REJECT PART"
          Select Case scanObject.StationID
            Case "1"
              If txtProductionIDAS1.Text <> "" Then
                TurnOffPTL(dgAS1)
                StationStatusAS1 = "PART REJECT"
                StationWaitingPickAS1 = False
                StationWaitingScanAS1 = False
                StationWaitingTorqueAS1 = False
                SaveProduction(txtProductionIDAS1.Text, txtStationIDAS1.Text, False, True, StationTorqueCompleteAS1, MDI.CURRENTUSER, False)
                ' A rejected part still writes the cart release output False, exactly as an
                ' accepted one does.
                IO.WriteOutput(txtCartReleaseAddressAS1.Text, False, False)
                ' False adds to the fail column for this SAP number instead of the pass column.
                AddPartToTotalGrid(dgTotalsAS1, txtSAPNumberAS1.Text, False)
              End If
            Case "2"
              If txtProductionIDAS2.Text <> "" Then
                TurnOffPTL(dgAS2)
                StationStatusAS2 = "PART REJECT"
                StationWaitingPickAS2 = False
                StationWaitingScanAS2 = False
                StationWaitingTorqueAS2 = False
                SaveProduction(txtProductionIDAS2.Text, txtStationIDAS2.Text, False, True, StationTorqueCompleteAS2, MDI.CURRENTUSER, False)
                IO.WriteOutput(txtCartReleaseAddressAS2.Text, False, False)
                AddPartToTotalGrid(dgTotalsAS2, txtSAPNumberAS2.Text, False)
              End If
            Case "3"
              If txtProductionIDAS3.Text <> "" Then
                TurnOffPTL(dgAS3)
                StationStatusAS3 = "PART REJECT"
                StationWaitingPickAS3 = False
                StationWaitingScanAS3 = False
                StationWaitingTorqueAS3 = False
                SaveProduction(txtProductionIDAS3.Text, txtStationIDAS3.Text, False, True, StationTorqueCompleteAS3, MDI.CURRENTUSER, False)
                IO.WriteOutput(txtCartReleaseAddressAS3.Text, False, False)
                AddPartToTotalGrid(dgTotalsAS3, txtSAPNumberAS3.Text, False)
              End If
            Case "4"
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
            ' The pre/post reject path saves and counts a fail, then resets the station to "NO
            ' PART" like an accept. It prints no label.
            Case "5"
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
            ' Station 6 follows the same reject steps as station 5, using the rear end cover save
            ' and the PS2 controls.
            Case "6"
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
          End Select


      End Select
    End If

  End Sub
End Class
