' Handles a barcode scan at a work station by checking the scanned production ID against the
' database, flagging rework and loading the station's item list into the caller's grid.
' ProcessScanStation takes the station's controls ByRef, so one routine serves every StationID it
' dispatches on. It reads the scan and badge boxes, fills the part and torque boxes, and rebuilds
' the item grid and the PTL input grid. All queries share one SqlCommand whose parameters are
' added once and reused by later statements, and each reader is closed before the next command
' runs. After an accepted scan it calls the station's own torque and status routines; the returned
' string is empty on success or holds the rejection message.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports WagoModbusNet
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an empty string when the scan is accepted or never processed, otherwise one of the
    ''' fixed rejection messages set below; the caller decides how to show it. Every grid and box
    ''' passed in is written, so the caller must pass the controls belonging to StationID.
    ''' </summary>
    Private Function ProcessScanStation(ByVal StationID As Long, ByRef dgItems As DataGridView, ByRef txtScan As TextBox, ByRef txtBadge As TextBox, ByRef dgStationPTLInputs As DataGridView, ByRef txtProductionID As TextBox, _
                                        ByRef txtSAPNumber As TextBox, ByRef txtLessFinish As TextBox, ByRef txtFinish As TextBox, ByRef txtColorCode As TextBox, ByRef txtColor As TextBox, _
                                        ByRef txtTorqueJob1 As TextBox, ByRef txtTorqueJob2 As TextBox, ByRef txtTorqueJob3 As TextBox) As String
        ' One command object serves every query below, so parameters added to it stay attached for
        ' the later statements.
        Dim sSQL As String = ""
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader
        Dim errMessage As String = ""
        Dim PartID As Long = 0
        Dim ProductionID As String = ""
        Dim IsRework As Boolean = False
        ' A scan is processed only when the scan box is not empty and the badge is either not
        ' required (box disabled) or filled in. For example, badge enabled and blank sends focus
        ' to the badge box and returns an empty string without touching the database.
        If txtScan.Text <> "" And (txtBadge.Enabled = False Or (txtBadge.Enabled = True And txtBadge.Text <> "")) Then
            Try
                ' The barcode is copied out and the box cleared and disabled so another scan
                ' cannot start while this one is being handled; on an accepted scan the box is
                ' left disabled here.
                ProductionID = txtScan.Text
                txtScan.Text = ""
                txtScan.Enabled = False
                ' Called before the barcode is validated, so it runs for unknown and rejected
                ' barcodes as well.
                LogStationScan(StationID, ProductionID, txtBadge.Text)
                ' Grid columns are rebuilt on every scan; the cell indices written in the item
                ' loop below must match the column order set here (0 to 20).
                dgItems.Rows.Clear()
                dgItems.ColumnCount = 21
                dgItems.AllowUserToDeleteRows = False
                dgItems.AllowUserToOrderColumns = False
                dgItems.AllowUserToAddRows = False
                dgItems.Columns(0).HeaderText = "Item ID"
                dgItems.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(0).ReadOnly = True
                dgItems.Columns(0).Visible = False
                dgItems.Columns(1).HeaderText = "SAP Number"
                dgItems.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgItems.Columns(1).ReadOnly = True
                dgItems.Columns(2).HeaderText = "GM Part Number"
                dgItems.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgItems.Columns(2).ReadOnly = True
                dgItems.Columns(3).HeaderText = "Item Number"
                dgItems.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgItems.Columns(3).ReadOnly = True
                dgItems.Columns(4).HeaderText = "Description"
                dgItems.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgItems.Columns(4).ReadOnly = True
                dgItems.Columns(5).HeaderText = "Color Code"
                dgItems.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(5).ReadOnly = True
                dgItems.Columns(6).HeaderText = "Color"
                dgItems.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(6).ReadOnly = True
                dgItems.Columns(7).HeaderText = "PSIL ID"
                dgItems.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(7).ReadOnly = True
                dgItems.Columns(7).Visible = False
                dgItems.Columns(8).HeaderText = "Quantity"
                dgItems.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(8).ReadOnly = True
                dgItems.Columns(9).HeaderText = "PTL"
                dgItems.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(9).ReadOnly = True
                dgItems.Columns(10).HeaderText = "Scan"
                dgItems.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(10).ReadOnly = True
                dgItems.Columns(11).HeaderText = "PTL Input Address"
                dgItems.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(11).ReadOnly = True
                dgItems.Columns(12).HeaderText = "PTL Output Address"
                dgItems.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(12).ReadOnly = True
                dgItems.Columns(13).HeaderText = "Production Detail ID"
                dgItems.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(13).ReadOnly = True
                dgItems.Columns(14).HeaderText = "PD PTL"
                dgItems.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(14).ReadOnly = True
                dgItems.Columns(15).HeaderText = "PD Scan"
                dgItems.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(15).ReadOnly = True
                dgItems.Columns(16).HeaderText = "Is Right Side Trim Plate"
                dgItems.Columns(16).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(16).ReadOnly = True
                dgItems.Columns(17).HeaderText = "Is Rear End Cover"
                dgItems.Columns(17).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(17).ReadOnly = True
                dgItems.Columns(18).HeaderText = "Scan Value"
                dgItems.Columns(18).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(18).ReadOnly = True
                dgItems.Columns(19).HeaderText = "Right Side Trim Plate ID"
                dgItems.Columns(19).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(19).ReadOnly = True
                dgItems.Columns(20).HeaderText = "Rear End Cover ID"
                dgItems.Columns(20).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns(20).ReadOnly = True
                ' Auto-sizing stays off while rows are added and is switched to AllCells at the
                ' end, so sizes are worked out once instead of after every row.
                dgItems.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                dgItems.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                dgItems.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Cursor.Current = Cursors.WaitCursor
                ' The connection is opened here and closed in Finally, so it is released on both
                ' success and exception.
                cmd.Connection = MDI.DBConn
                OpenDBConnection()
                ' The PTL input grid is refilled on each scan from the station's current input
                ' readings.
                dgStationPTLInputs.Rows.Clear()
                dgStationPTLInputs.ColumnCount = 2
                dgStationPTLInputs.Columns(0).HeaderText = "Address"
                dgStationPTLInputs.Columns(1).HeaderText = "Value"
                ' No PartID filter: this covers the PTL links of every part at this station, not
                ' only the scanned part.
                sSQL = "SELECT PTLInputAddress,PTLOutputAddress,PTLOutputBit FROM PartStationItemLink"
                sSQL += " WHERE StationID=@StationID AND PTL=1"
                ' @StationID stays on the command and is reused by the torque and item queries
                ' further down.
                cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = StationID
                cmd.CommandText = sSQL
                dr = cmd.ExecuteReader
                While dr.Read
                    ' Only links with a non-blank input address produce a grid row and an output
                    ' write.
                    If dr.Item("PTLInputAddress") <> "" Then
                        Dim rindex As Long
                        rindex = dgStationPTLInputs.Rows.Add()
                        dgStationPTLInputs.Rows.Item(rindex).Cells(0).Value = dr.Item("PTLInputAddress")
                        dgStationPTLInputs.Rows.Item(rindex).Cells(1).Value = IO.ReadInput(dr.Item("PTLInputAddress"))
                        ' Each of these outputs is written with 0 first; the item loop later
                        ' writes True only for the scanned part's PTL items, so outputs left over
                        ' from earlier parts end up at 0.
                        IO.WriteOutput(dr.Item("PTLOutputAddress"), 0, False)
                    End If
                End While
                ' The reader must be closed before the same connection runs another command.
                dr.Close()
                ' ISNULL turns missing completion flags into 0, so the boolean comparisons below
                ' never meet DBNull.
                sSQL = "SELECT Production.ID AS ProductionID,Parts.SAPNumber,Parts.LessFinishPartNumber,Parts.FinishPartNumber,Parts.ColorCode,Parts.Color,Parts.ID AS PartID,ISNULL(StationComplete1,0) AS StationComplete1,ISNULL(StationComplete2,0) AS StationComplete2,ISNULL(StationComplete3,0) AS StationComplete3,ISNULL(StationComplete4,0) AS StationComplete4"
                sSQL += " FROM Production LEFT JOIN Parts ON Production.PartID=Parts.ID"
                sSQL += " WHERE Production.ID=@ProductionID"
                ' @ProductionID is added once and is reused by the rework UPDATE and the item
                ' query.
                cmd.Parameters.Add(New SqlParameter("@ProductionID", SqlDbType.VarChar)).Value = ProductionID
                cmd.CommandText = sSQL
                dr = cmd.ExecuteReader
                If dr.Read Then
                    txtProductionID.Text = dr.Item("ProductionID")
                    txtSAPNumber.Text = dr.Item("SAPNumber")
                    txtLessFinish.Text = dr.Item("LessFinishPartNumber")
                    txtFinish.Text = dr.Item("FinishPartNumber")
                    txtColorCode.Text = dr.Item("ColorCode")
                    txtColor.Text = dr.Item("Color")
                    PartID = dr.Item("PartID")
                    ' Stations 2 to 4 require the previous station to be complete, e.g. StationID
                    ' 3 with StationComplete2 = 0 gives "PART NOT COMPLETE AT STATION 2". Stations
                    ' 1, 5 and 6 have no prerequisite check here.
                    If StationID = 2 And dr.Item("StationComplete1") = False Then
                        errMessage = "PART NOT COMPLETE AT STATION 1"
                    ElseIf StationID = 3 And dr.Item("StationComplete2") = False Then
                        errMessage = "PART NOT COMPLETE AT STATION 2"
                    ElseIf StationID = 4 And dr.Item("StationComplete3") = False Then
                        errMessage = "PART NOT COMPLETE AT STATION 3"
                    End If
                    ' A part already complete at the scanning station (1 to 4) is being worked
                    ' again, e.g. StationID 2 with StationComplete2 = 1. Stations 5 and 6 never
                    ' set rework here.
                    If (StationID = 1 And dr.Item("StationComplete1")) Or (StationID = 2 And dr.Item("StationComplete2")) Or (StationID = 3 And dr.Item("StationComplete3")) Or (StationID = 4 And dr.Item("StationComplete4")) Then
                        IsRework = True
                    End If
                    ' Closed before ExecuteNonQuery because the connection cannot run another
                    ' command while this reader is open.
                    dr.Close()
                    ' The rework flag is written before the prerequisite error is checked, so it
                    ' is recorded even when the scan is then rejected.
                    If IsRework = True Then
                        sSQL = "UPDATE Production SET StationRework=1 WHERE ID=@ProductionID"
                        cmd.CommandText = sSQL
                        cmd.ExecuteNonQuery()
                    End If
                    ' Torque boxes, the item grid and the station routines are only loaded for an
                    ' accepted scan; on rejection the item grid stays empty from the Clear above.
                    If errMessage = "" Then
                        'Get Torque Job Numbers.
                        sSQL = "SELECT ISNULL(TorqueJobOutput1,'') AS TorqueJobOutput1,ISNULL(TorqueJobOutput2,'') AS TorqueJobOutput2,ISNULL(TorqueJobOutput3,'') AS TorqueJobOutput3 FROM PartStationLink WHERE PartID=@PartID AND StationID=@StationID AND TorqueRequired=1"
                        ' @PartID is added only on this path, so it exists on the command only
                        ' after an accepted scan.
                        cmd.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = GetValue(PartID)
                        cmd.CommandText = sSQL
                        dr = cmd.ExecuteReader
                        ' With no torque-required link for this part and station, the boxes are
                        ' blanked so the previous part's job numbers do not remain.
                        If dr.Read Then
                            txtTorqueJob1.Text = dr.Item("TorqueJobOutput1")
                            txtTorqueJob2.Text = dr.Item("TorqueJobOutput2")
                            txtTorqueJob3.Text = dr.Item("TorqueJobOutput3")
                        Else
                            txtTorqueJob1.Text = ""
                            txtTorqueJob2.Text = ""
                            txtTorqueJob3.Text = ""
                        End If
                        dr.Close()


                        ' One row per link of this part at this station. The ProductionDetail join
                        ' matches on both production ID and link ID, so rows with no recorded
                        ' detail come back with DBNull detail fields. The StationID filter on
                        ' PartStationItemLink drops rows where that join found nothing.
                        sSQL = "SELECT"
                        sSQL += " Items.ID AS ItemID,"
                        sSQL += " Items.SAPNumber,"
                        sSQL += " Items.GMPartNumber,"
                        sSQL += " Items.ItemNumber,"
                        sSQL += " Items.Description,"
                        sSQL += " Items.ColorCode,"
                        sSQL += " Items.Color,"
                        sSQL += " PartStationItemLink.ID AS PSILID,"
                        sSQL += " PartStationItemLink.Qty,"
                        sSQL += " PartStationItemLink.PTL,"
                        sSQL += " PartStationItemLink.Scan,"
                        sSQL += " PartStationItemLink.PTLInputAddress,"
                        sSQL += " PartStationItemLink.PTLOutputAddress,"
                        sSQL += " ProductionDetail.ID AS ProductionDetailID,"
                        sSQL += " ProductionDetail.PTL AS PD_PTL,"
                        sSQL += " ProductionDetail.Scan AS PD_Scan,"
                        sSQL += " ISNULL(Items.IsRightSideTrimPlate,0) AS IsRightSideTrimPlate,"
                        sSQL += " ISNULL(Items.IsRearEndCover,0) AS IsRearEndCover,"
                        sSQL += " ProductionDetail.ScanData,"
                        sSQL += " ProductionDetail.RightSideTrimPlateID,"
                        sSQL += " ProductionDetail.RearEndCoverID"
                        sSQL += " FROM"
                        sSQL += " Production LEFT JOIN Parts ON Production.PartID=Parts.ID"
                        sSQL += " LEFT JOIN PartStationItemLink ON Parts.ID=PartStationItemLink.PartID"
                        sSQL += " LEFT JOIN Items ON PartStationItemLink.ItemID=Items.ID"
                        sSQL += " LEFT JOIN ProductionDetail ON Production.ID=ProductionDetail.ProductionID AND PartStationItemLink.ID=ProductionDetail.LinkItemID"
                        sSQL += " WHERE"
                        sSQL += " Production.ID=@ProductionID"
                        sSQL += " AND PartStationItemLink.StationID=@StationID"
                        sSQL += " ORDER BY Items.SAPNumber"
                        cmd.CommandText = sSQL
                        dr = cmd.ExecuteReader
                        While dr.Read
                            Dim rindex As Long
                            rindex = dgItems.Rows.Add()
                            ' Cell indices follow the column layout set at the top; hidden columns
                            ' 0 and 7 keep the item and link IDs for later lookups.
                            dgItems.Rows.Item(rindex).Cells(0).Value = dr.Item("ItemID")
                            dgItems.Rows.Item(rindex).Cells(1).Value = dr.Item("SAPNumber")
                            dgItems.Rows.Item(rindex).Cells(2).Value = dr.Item("GMPartNumber")
                            dgItems.Rows.Item(rindex).Cells(3).Value = dr.Item("ItemNumber")
                            dgItems.Rows.Item(rindex).Cells(4).Value = dr.Item("Description")
                            dgItems.Rows.Item(rindex).Cells(5).Value = dr.Item("ColorCode")
                            dgItems.Rows.Item(rindex).Cells(6).Value = dr.Item("Color")
                            dgItems.Rows.Item(rindex).Cells(7).Value = dr.Item("PSILID")
                            dgItems.Rows.Item(rindex).Cells(8).Value = dr.Item("Qty")
                            ' PTL items are marked red and their output address is written True,
                            ' after the reset to 0 done earlier for the station.
                            If dr.Item("PTL") = True Then
                                dgItems.Rows.Item(rindex).Cells(9).Style.BackColor = Color.Red
                                dgItems.Rows.Item(rindex).Cells(9).Value = "YES"
                                IO.WriteOutput(dr.Item("PTLOutputAddress"), True, False)
                            Else
                                dgItems.Rows.Item(rindex).Cells(9).Value = ""
                            End If
                            If dr.Item("Scan") = True Then
                                dgItems.Rows.Item(rindex).Cells(10).Style.BackColor = Color.Yellow
                                dgItems.Rows.Item(rindex).Cells(10).Value = "YES"
                            Else
                                dgItems.Rows.Item(rindex).Cells(10).Value = ""
                            End If
                            dgItems.Rows.Item(rindex).Cells(11).Value = dr.Item("PTLInputAddress")
                            dgItems.Rows.Item(rindex).Cells(12).Value = dr.Item("PTLOutputAddress")
                            ' No detail row yet gives blank cells, so columns 13 to 15 hold either
                            ' stored values or an empty string, never DBNull.
                            If dr.Item("ProductionDetailID") IsNot DBNull.Value Then
                                dgItems.Rows.Item(rindex).Cells(13).Value = dr.Item("ProductionDetailID")
                                dgItems.Rows.Item(rindex).Cells(14).Value = dr.Item("PD_PTL")
                                dgItems.Rows.Item(rindex).Cells(15).Value = dr.Item("PD_Scan")
                            Else
                                dgItems.Rows.Item(rindex).Cells(13).Value = ""
                                dgItems.Rows.Item(rindex).Cells(14).Value = ""
                                dgItems.Rows.Item(rindex).Cells(15).Value = ""
                            End If
                            dgItems.Rows.Item(rindex).Cells(16).Value = dr.Item("IsRightSideTrimPlate")
                            dgItems.Rows.Item(rindex).Cells(17).Value = dr.Item("IsRearEndCover")

                            ' ScanData and the two trim and cover IDs follow the same rule: DBNull
                            ' is shown as an empty string.
                            If dr.Item("ScanData") IsNot DBNull.Value Then
                                dgItems.Rows.Item(rindex).Cells(18).Value = dr.Item("ScanData")
                            Else
                                dgItems.Rows.Item(rindex).Cells(18).Value = ""
                            End If

                            If dr.Item("RightSideTrimPlateID") IsNot DBNull.Value Then
                                dgItems.Rows.Item(rindex).Cells(19).Value = dr.Item("RightSideTrimPlateID")
                            Else
                                dgItems.Rows.Item(rindex).Cells(19).Value = ""
                            End If
                            If dr.Item("RearEndCoverID") IsNot DBNull.Value Then
                                dgItems.Rows.Item(rindex).Cells(20).Value = dr.Item("RearEndCoverID")
                            Else
                                dgItems.Rows.Item(rindex).Cells(20).Value = ""
                            End If
                        End While
                        dr.Close()


                        ' Stations 1 to 4 start their torque sequence and then check status;
                        ' stations 5 and 6 only check status; any other StationID does neither.
                        If StationID = 1 Then
                            InitiateTorqueSequenceAS1()
                            CheckStationStatusAS1()
                        ElseIf StationID = 2 Then
                            InitiateTorqueSequenceAS2()
                            CheckStationStatusAS2()
                        ElseIf StationID = 3 Then
                            InitiateTorqueSequenceAS3()
                            CheckStationStatusAS3()
                        ElseIf StationID = 4 Then
                            InitiateTorqueSequenceAS4()
                            CheckStationStatusAS4()
                        ElseIf StationID = 5 Then
                            CheckStationStatusPS1()
                        ElseIf StationID = 6 Then
                            CheckStationStatusPS2()
                        End If
                    Else
                        ' Rejected scan: the box is re-enabled at once so the operator can scan
                        ' again.
                        txtScan.Enabled = True
                        txtScan.Focus()
                    End If
                Else
                    ' No matching production row: the reader is closed, the box re-enabled and the
                    ' not-found message returned.
                    dr.Close()
                    errMessage = "PART BARCODE SCANNED NOT FOUND"
                    txtScan.Enabled = True
                    txtScan.Focus()
                End If
                ' Auto-size is restored once all rows are in place.
                dgItems.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                dgItems.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                dgItems.Refresh()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' The full exception text is shown; execution then continues with Finally and the
                ' box reset below.
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
                ' The return value is set in Finally, so it holds whatever errMessage reached,
                ' including an empty string after an exception.
                ProcessScanStation = errMessage
            End Try
            ' Both boxes are cleared after every processed scan, accepted or not, so the next scan
            ' needs the badge again if that box is enabled.
            txtScan.Text = ""
            txtBadge.Text = ""
            txtScan.Focus()
        Else
            ' Nothing was processed, so focus goes to the badge box and an empty string is
            ' returned.
            txtBadge.Focus()
            ProcessScanStation = errMessage
        End If
    End Function
End Class
