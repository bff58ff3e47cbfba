' This form keeps an image of controller I/O in grids, with an address in column 0 and a value in
' column 1. WriteOutput records and colours an output, and when MDI.WAGOLIVE is set it also sends
' the value as a single Modbus coil over UDP. A timer reads coils from address 0 into the input
' rows. Each tick it then handles at most one pending input-linked turn-off and at most one
' expired pulse. Closing the form writes False to every listed output.
Imports WagoModbusNet

Public Class IO
    'during forms close, all outputs should be reset to off


    Public Sub WriteOutput(ByVal Address As String, ByVal Value As String, Optional ByVal Pulse As Boolean = False)
        ' An empty address does nothing: no row is added and nothing is sent.
        If Address = "" Then Exit Sub

        Dim found As Boolean = False
        ' Rows are matched by the text in column 0. Only the first matching row is updated.
        For i = 0 To dgOutputs.RowCount - 1
            If dgOutputs.Rows(i).Cells.Item(0).Value = Address Then
                found = True
                dgOutputs.Rows(i).Cells.Item(1).Value = Value
                ' Value must convert to Boolean, as in "True", "False" or a number. Any other text throws
                ' here.
                If Value Then
                    dgOutputs.Rows(i).Cells.Item(1).Style.BackColor = Color.Green
                Else
                    dgOutputs.Rows(i).Cells.Item(1).Style.BackColor = Color.Red
                End If

                Exit For
            End If
        Next

        ' An address not found yet gets a new row, so every address that has been written shows in
        ' the grid from then on.
        If found = False Then
            Dim index As Long = dgOutputs.Rows.Add()
            dgOutputs.Rows(index).Cells.Item(0).Value = Address
            dgOutputs.Rows(index).Cells.Item(1).Value = Value

            If Value Then
                dgOutputs.Rows(index).Cells.Item(1).Style.BackColor = Color.Green
            Else
                dgOutputs.Rows(index).Cells.Item(1).Style.BackColor = Color.Red
            End If
        End If

        'real modbus stuff
        If MDI.WAGOLIVE Then
            ' Each call makes its own UDP master that connects, writes and disconnects. The
            ' Finally block closes it even when the write throws.
            Dim u As New ModbusMasterUdp
            Try
                Dim ret As wmnRet = u.Connect(txtWagoIP.Text, txtWagoPort.Text)
                If ret.Value = wmnError.no_error Then
                    ' The unit ID text must fit in a byte (0–255). Other text throws here and is
                    ' logged by the Catch below.
                    ret = u.WriteSingleCoil(Convert.ToByte(txtWagoUnitID.Text), Address, Value)
                    If ret.Value <> wmnError.no_error Then
                        LogError("Wago Write Error", "Address:" & Address & " Value:" & Value, ret.Text)
                    End If
                Else
                    LogError("Wago Connect Error", "IP Address:" & txtWagoIP.Text & " Port:" & txtWagoPort.Text & "Unit:" & txtWagoUnitID.Text, ret.Text)
                End If
            Catch ex As Exception
                LogError("Wago Write Error", "Address:" & Address & " Value:" & Value, ex.ToString)
            Finally
                u.Disconnect()
            End Try
        End If

        ' A pulse only records the address and start time. tmrScan writes False once more than
        ' OUTPUTPULSELENGTH seconds have passed.
        If Pulse Then
            Dim index As Long = dgOutputPulse.Rows.Add()
            dgOutputPulse.Rows(index).Cells.Item(0).Value = Address
            dgOutputPulse.Rows(index).Cells.Item(1).Value = Now
        End If
    End Sub


    ''' <summary>
    ''' Reads only the grid, never the controller; tmrScan refreshes the values. The Boolean result
    ''' comes back as the text "True" or "False".
    ''' </summary>
    Public Function ReadInput(ByVal Address As String) As String
        If Address = "" Then Return False

        Dim found As Boolean = False
        Dim value As Boolean = False
        For i = 0 To dgInputs.RowCount - 1
            If dgInputs.Rows(i).Cells.Item(0).Value = Address Then
                found = True
                value = dgInputs.Rows(i).Cells.Item(1).Value
                Exit For
            End If
        Next

        If found = False Then
            ' An unknown input is added with False so that later scans can fill it in. Because
            ' value is still False at this point, the new cell is always coloured red.
            Dim index As Long = dgInputs.Rows.Add
            dgInputs.Rows(index).Cells.Item(0).Value = Address
            dgInputs.Rows(index).Cells.Item(1).Value = False
            If value Then
                dgInputs.Rows(index).Cells.Item(1).Style.BackColor = Color.Green
            Else
                dgInputs.Rows(index).Cells.Item(1).Style.BackColor = Color.Red
            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Unlike ReadInput, an unknown address is not added; it simply returns "False".
    ''' </summary>
    Public Function ReadOutput(ByVal Address As String) As String
        If Address = "" Then Return False

        Dim found As Boolean = False
        Dim value As Boolean = False
        For i = 0 To dgOutputs.RowCount - 1
            If dgOutputs.Rows(i).Cells.Item(0).Value = Address Then
                found = True
                value = dgOutputs.Rows(i).Cells.Item(1).Value
                Exit For
            End If
        Next

        Return value
    End Function


    ''' <summary>
    ''' Both addresses are required. Duplicate pairs are allowed, and each one is handled on its own
    ''' tick.
    ''' </summary>
    Public Sub TurnOffOutputWhenInputGoesOff(ByVal InputAddress As String, ByVal OutputAddress As String)
        If InputAddress <> "" And OutputAddress <> "" Then
            Dim index As Long = dgTurnOffOutputWhenInputOff.Rows.Add()
            dgTurnOffOutputWhenInputOff.Rows(index).Cells.Item(0).Value = InputAddress
            dgTurnOffOutputWhenInputOff.Rows(index).Cells.Item(1).Value = OutputAddress
        End If
    End Sub


    ''' <summary>
    ''' Going through WriteOutput means that in live mode each coil is also sent as off. Rows with
    ''' no address are skipped.
    ''' </summary>
    Private Sub IO_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        For i = 0 To dgOutputs.RowCount - 1
            If dgOutputs.Rows(i).Cells.Item(0).Value Is Nothing = False Then
                WriteOutput(dgOutputs.Rows(i).Cells.Item(0).Value, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The text boxes filled here are what WriteOutput and tmrScan read for every connection, so
    ''' editing them changes the target.
    ''' </summary>
    Private Sub IO_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtWagoIP.Text = MDI.WAGOIP
        txtWagoPort.Text = MDI.WAGOPORT
        txtWagoUnitID.Text = MDI.WAGOUNITID
        txtWagoScanInterval.Text = MDI.WAGOSCANINTERVAL

        dgInputs.Rows.Clear()
        dgInputs.ColumnCount = 2
        dgInputs.Columns(0).HeaderText = "Address"
        dgInputs.Columns(1).HeaderText = "Value"

        dgOutputs.Rows.Clear()
        dgOutputs.ColumnCount = 2
        dgOutputs.Columns(0).HeaderText = "Address"
        dgOutputs.Columns(1).HeaderText = "Value"

        dgTurnOffOutputWhenInputOff.Rows.Clear()
        dgTurnOffOutputWhenInputOff.ColumnCount = 2
        dgTurnOffOutputWhenInputOff.Columns(0).HeaderText = "Input Address"
        dgTurnOffOutputWhenInputOff.Columns(1).HeaderText = "Output Address"

        dgOutputPulse.Rows.Clear()
        dgOutputPulse.ColumnCount = 2
        dgOutputPulse.Columns(0).HeaderText = "Input Address"
        dgOutputPulse.Columns(1).HeaderText = "Time"

        tmrScan.Interval = GetValue(txtWagoScanInterval.Text)
        ' The timer starts only after all four grids have their columns set up.
        tmrScan.Enabled = True
    End Sub

    ''' <summary>
    ''' Recolours an input after it is edited by hand, so inputs can be set without a live
    ''' controller.
    ''' </summary>
    Private Sub dgInputs_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgInputs.CellEndEdit
        'update background color
        If dgInputs.Rows(e.RowIndex).Cells.Item(1).Value = True Then
            dgInputs.Rows(e.RowIndex).Cells.Item(1).Style.BackColor = Color.Green
        Else
            dgInputs.Rows(e.RowIndex).Cells.Item(1).Style.BackColor = Color.Red
        End If
    End Sub

    Private Sub tmrScan_Tick(sender As Object, e As EventArgs) Handles tmrScan.Tick
        ' The timer is stopped for the whole handler so that a slow Modbus exchange is not
        ' overlapped by the next tick.
        tmrScan.Enabled = False

        'read WAGOREADLENGTH inputs
        If MDI.WAGOLIVE Then
            Dim u As New ModbusMasterUdp
            Try
                Dim InputLength As Short = GetValue(MDI.WAGOREADLENGTH)
                Dim startingAddress As Short = 0
                ' VB array bounds are upper indices, so this holds WAGOREADLENGTH + 1 entries; a
                ' length of 16 gives indices 0 to 16.
                Dim status() As Boolean = New Boolean(GetValue(MDI.WAGOREADLENGTH)) {}
                Dim ret As wmnRet = u.Connect(txtWagoIP.Text, txtWagoPort.Text)
                If ret.Value = wmnError.no_error Then
                    ' Reads InputLength coils starting at coil 0 into status.
                    ret = u.ReadCoils(Convert.ToByte(txtWagoUnitID.Text), Convert.ToUInt16(startingAddress), InputLength, status)
                    If ret.Value = wmnError.no_error Then
                        For i = 0 To dgInputs.RowCount - 1
                            ' Only inputs whose address lies in the WAGOREADLENGTH coils read are
                            ' refreshed. Others keep their last value.
                            If GetValue(dgInputs.Rows(i).Cells.Item(0).Value) < GetValue(MDI.WAGOREADLENGTH) Then
                                If dgInputs.Rows(i).Cells.Item(0).Value Is Nothing = False Then
                                    ' The address text is used directly as the index into status,
                                    ' so address "5" takes status(5).
                                    dgInputs.Rows(i).Cells.Item(1).Value = status(dgInputs.Rows(i).Cells.Item(0).Value)
                                    If dgInputs.Rows(i).Cells.Item(1).Value = True Then
                                        dgInputs.Rows(i).Cells.Item(1).Style.BackColor = Color.Green
                                    Else
                                        dgInputs.Rows(i).Cells.Item(1).Style.BackColor = Color.Red
                                    End If
                                End If
                            End If
                        Next
                    Else
                        LogError("Wago Read Error", "Read Address:" & startingAddress & " Length:" & InputLength, ret.Text)
                    End If
                Else
                    LogError("Wago Connect Error", "IP Address:" & txtWagoIP.Text & " Port:" & txtWagoPort.Text & "Unit:" & txtWagoUnitID.Text, ret.Text)
                End If
            Catch ex As Exception
                LogError("Wago Read Error", "??", ex.ToString)
            Finally
                u.Disconnect()
            End Try
        End If


        'handle TurnOffOutputWhenInputGoesOff support
        For i = 0 To dgTurnOffOutputWhenInputOff.RowCount - 1
            ' ReadInput adds any unknown input as False, so a rule whose input has never been seen
            ' fires on the first tick. Exit For stops the loop after RemoveAt, which shifts the
            ' later rows, so only one rule is handled per tick.
            If dgTurnOffOutputWhenInputOff.Rows(i).Cells.Item(0).Value Is Nothing = False Then
                If ReadInput(dgTurnOffOutputWhenInputOff.Rows(i).Cells.Item(0).Value) = False Then
                    WriteOutput(dgTurnOffOutputWhenInputOff.Rows(i).Cells.Item(1).Value, False)
                    dgTurnOffOutputWhenInputOff.Rows.RemoveAt(i)
                    Exit For
                End If
            End If
        Next

        'handle dgOutputPulse
        For i = 0 To dgOutputPulse.RowCount - 1
            If dgOutputPulse.Rows(i).Cells.Item(0).Value Is Nothing = False Then
                ' DateDiff counts second boundaries crossed, and the test is strict. With
                ' OUTPUTPULSELENGTH 2, a pulse started at 10:00:00 ends at 10:00:03.
                If DateDiff(DateInterval.Second, dgOutputPulse.Rows(i).Cells.Item(1).Value, Now) > MDI.OUTPUTPULSELENGTH Then
                    WriteOutput(dgOutputPulse.Rows(i).Cells.Item(0).Value, False)
                    ' As above, only one expired pulse is removed per tick; the rest wait for
                    ' later ticks.
                    dgOutputPulse.Rows.RemoveAt(i)
                    Exit For
                End If
            End If
        Next

        ' This line is reached only when nothing above has thrown.
        tmrScan.Enabled = True
    End Sub

End Class
