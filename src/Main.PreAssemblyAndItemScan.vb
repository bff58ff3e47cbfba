' Handles the two scans of a pre-assembly station: a part barcode that loads the part, opens a
' production record and lists the items to fit, and an item scan that is checked against one
' listed item. ProcessScanStationPreAssembly logs the scan and passes 0 to WriteOutput for the
' station's PTL outputs. It then finds the part by SAP number, creates a right side trim plate or
' rear end cover record through MainMod, and fills dgItems from PartStationItemLink.
' ProcessItemScan accepts a scan by a count in the matching production table or by a text match.
' Both use the shared MDI.DBConn and set their return value in Finally.
Imports System.Data.SqlClient

Partial Class Main
    Inherits Form

    ''' <summary>
    ''' Returns the text to show the operator: empty when the scan was handled or not attempted, and
    ''' "PART BARCODE SCANNED NOT FOUND" when no matching part exists. On success the part text
    ''' boxes hold the part's SAP number, finish part numbers and color, and txtProductionID holds
    ''' the new production record ID. dgItems then has one row per item linked to the part at this
    ''' station.
    ''' </summary>
    Private Function ProcessScanStationPreAssembly(ByVal StationID As Long, ByRef dgItems As DataGridView, ByRef txtScan As TextBox, ByRef txtBadge As TextBox, _
                                                   ByRef dgStationPTLInputs As DataGridView, ByRef txtProductionID As TextBox, ByRef txtSAPNumber As TextBox, ByRef txtLessFinish As TextBox, ByRef txtFinish As TextBox, _
                                                   ByRef txtColorCode As TextBox, ByRef txtColor As TextBox) As String
        Dim errMessage As String = ""
        Dim PartID As String = ""
        Dim ItemLinkID As String = ""
        Dim StationScanID As String = ""
        Dim sSAPNumber As String = ""
        Dim RowIndex As Long

        ' One command object serves every query in this method, and its parameter collection is
        ' never cleared, so parameters added for an earlier query are still present for later
        ' ones.
        Dim cmd As New SqlCommand
        Dim sdr As SqlDataReader
        Dim sTemp As String

        ' A scan is processed only when the scan box holds text and the badge is either not asked
        ' for (box disabled) or already entered. With the badge box enabled and empty, the Else
        ' branch moves focus to the badge box and returns an empty string.
        If txtScan.Text <> "" And ((Not txtBadge.Enabled) Or (txtBadge.Enabled And txtBadge.Text <> "")) Then
            Try
                ' The scanned text is kept in sSAPNumber, and the box is cleared and disabled so
                ' it takes no input while the lookup runs; in this method it is enabled again only
                ' when the part is not found. The scan is logged before OpenDBConnection below
                ' because LogStationScan closes the shared connection in its Finally block. Its
                ' returned log ID, 0 if the insert failed, becomes the production record's log
                ' reference.
                sSAPNumber = txtScan.Text
                txtScan.Text = ""
                txtScan.Enabled = False


                'LOG SCAN_______________________________________________________________________________________________
                StationScanID = LogStationScan(StationID, sSAPNumber, txtBadge.Text)
                '_______________________________________________________________________________________________________

                'SETTING UP ITEM GRID VIEW
                dgItems.Rows.Clear()
                ' Twenty-one columns, indexes 0 to 20; the fill loop below writes cells by these
                ' indexes, so a column added, removed or moved here needs the same change there.
                dgItems.ColumnCount = 21
                dgItems.AllowUserToDeleteRows = False
                dgItems.AllowUserToOrderColumns = False
                dgItems.AllowUserToAddRows = False

                'Item ID
                dgItems.Columns.Item(0).HeaderText = "Item ID"
                dgItems.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(0).ReadOnly = True
                ' Column 0 (item ID) and column 7 (PSIL ID) are hidden from the operator but still
                ' filled from the query in the loop below.
                dgItems.Columns.Item(0).Visible = False

                'SAP Number
                dgItems.Columns.Item(1).HeaderText = "SAP Number"
                dgItems.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgItems.Columns.Item(1).ReadOnly = True

                'GM Number
                dgItems.Columns.Item(2).HeaderText = "GM Part Number"
                dgItems.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgItems.Columns.Item(2).ReadOnly = True

                'Item Number
                dgItems.Columns.Item(3).HeaderText = "Item Number"
                dgItems.Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgItems.Columns.Item(3).ReadOnly = True

                'Description
                dgItems.Columns.Item(4).HeaderText = "Description"
                dgItems.Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgItems.Columns.Item(4).ReadOnly = True

                'Ccode Color
                dgItems.Columns.Item(5).HeaderText = "Color Code"
                dgItems.Columns.Item(5).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(5).ReadOnly = True

                'Color
                dgItems.Columns.Item(6).HeaderText = "Color"
                dgItems.Columns.Item(6).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(6).ReadOnly = True


                'PSIL ID
                dgItems.Columns.Item(7).HeaderText = "PSIL ID"
                dgItems.Columns.Item(7).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(7).ReadOnly = True
                dgItems.Columns.Item(7).Visible = False

                'Qty
                dgItems.Columns.Item(8).HeaderText = "Quantity"
                dgItems.Columns.Item(8).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(8).ReadOnly = True

                'PTL
                dgItems.Columns.Item(9).HeaderText = "PTL"
                dgItems.Columns.Item(9).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(9).ReadOnly = True

                'Scan
                dgItems.Columns.Item(10).HeaderText = "Scan"
                dgItems.Columns.Item(10).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(10).ReadOnly = True

                'PTL Input Address
                dgItems.Columns.Item(11).HeaderText = "PTL Input Address"
                dgItems.Columns.Item(11).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(11).ReadOnly = True

                'PTL Output Address
                dgItems.Columns.Item(12).HeaderText = "PTL Output Address"
                dgItems.Columns.Item(12).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(12).ReadOnly = True

                'Production Detail ID
                dgItems.Columns.Item(13).HeaderText = "Production Detail ID"
                dgItems.Columns.Item(13).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(13).ReadOnly = True

                'Production PTL
                dgItems.Columns.Item(14).HeaderText = "PD PTL"
                dgItems.Columns.Item(14).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(14).ReadOnly = True

                'Production Scan
                dgItems.Columns.Item(15).HeaderText = "PD Scan"
                dgItems.Columns.Item(15).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(15).ReadOnly = True

                'Is Right Side Trim Plate
                dgItems.Columns.Item(16).HeaderText = "Is Right Side Trim Plate"
                dgItems.Columns.Item(16).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(16).ReadOnly = True

                'Is Rear End Cover
                dgItems.Columns.Item(17).HeaderText = "Is Rear End Cover"
                dgItems.Columns.Item(17).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(17).ReadOnly = True

                'Scan Data
                dgItems.Columns.Item(18).HeaderText = "Scan Value"
                dgItems.Columns.Item(18).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(18).ReadOnly = True

                'Right Side Trim Plate ID
                dgItems.Columns.Item(19).HeaderText = "Right Side Trim Plate ID"
                dgItems.Columns.Item(19).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(19).ReadOnly = True

                'Rear End Cover ID
                dgItems.Columns.Item(20).HeaderText = "Rear End Cover ID"
                dgItems.Columns.Item(20).SortMode = DataGridViewColumnSortMode.NotSortable
                dgItems.Columns.Item(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgItems.Columns.Item(20).ReadOnly = True

                ' Automatic sizing is off while the grid is rebuilt and is switched to AllCells
                ' after the rows are added, so sizes are worked out from the final contents.
                dgItems.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                dgItems.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                dgItems.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                Cursor.Current = Cursors.WaitCursor

                'GET LIST OF PARTS FOR THIS STATION________________________________________________________
                cmd.Connection = MDI.DBConn
                ' Opened after the scan has been logged and closed by CloseDBConnection in
                ' Finally; the production record helper called in between does not close it, so
                ' the item-link query still has an open connection.
                OpenDBConnection()

                'DISPLAY STATION PTL INPUTS
                '==================================================================================================================================================
                dgStationPTLInputs.Rows.Clear()
                ' Rebuilt on every processed scan: one row per PTL link at this station, holding
                ' its input address and the value IO.ReadInput gives for that address.
                dgStationPTLInputs.ColumnCount = 2
                dgStationPTLInputs.Columns.Item(0).HeaderText = "Address"
                dgStationPTLInputs.Columns.Item(1).HeaderText = "Value"
                sTemp = ""
                ' There is no part filter here, so the list covers the PTL links of every part at
                ' this station, not just the part being scanned.
                sTemp = sTemp & "SELECT PTLInputAddress,PTLOutputAddress,PTLOutputBit FROM PartStationItemLink"
                sTemp = sTemp & " WHERE StationID=@StationID AND PTL=1"

                cmd.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = StationID
                cmd.CommandText = sTemp

                sdr = cmd.ExecuteReader
                Do While sdr.Read
                    ' Links with an empty input address get neither a grid row nor a WriteOutput
                    ' call.
                    If (sdr("PTLInputAddress") <> "") Then
                        RowIndex = dgStationPTLInputs.Rows.Add()
                        dgStationPTLInputs.Rows.Item(RowIndex).Cells(0).Value = sdr("PTLInputAddress")
                        dgStationPTLInputs.Rows.Item(RowIndex).Cells(1).Value = IO.ReadInput(sdr("PTLInputAddress"))

                        ' Runs for every listed PTL link at the station before the item loop
                        ' below. As a result, the scanned part's PTL outputs receive 0 here and
                        ' then True there, while those of other parts receive only 0.
                        IO.WriteOutput(sdr("PTLOutputAddress"), 0, False)
                    End If
                Loop
                ' Closed before the command is reused for the part lookup, since every query here
                ' runs on the same connection.
                sdr.Close()
                '==================================================================================================================================================

                sTemp = ""
                ' Looks up the scanned SAP number among parts that have an ItemLinkID; a part
                ' without one is never matched.
                sTemp = sTemp & "SELECT Parts.ID AS PartID,Parts.SAPNumber,Parts.LessFinishPartNumber,Parts.FinishPartNumber,Parts.ColorCode,Parts.Color,Parts.ItemLinkID"
                sTemp = sTemp & " FROM Parts"
                sTemp = sTemp & " WHERE SAPNumber=@SAPNumber AND Parts.ItemLinkID IS NOT NULL"

                ' Station 6 matches only rear end cover parts and station 5 only right side trim
                ' plate parts; at any other station the flag filter is left off. For example, a
                ' scan at station 5 of a SAP number that exists only as a rear end cover part
                ' finds no row and ends in the not-found branch.
                If StationID = "6" Then
                    sTemp = sTemp & " AND Parts.IsRearEndCover=1"
                ElseIf StationID = "5" Then
                    sTemp = sTemp & " AND Parts.IsRightSideTrimPlate=1"
                End If

                cmd.Parameters.Add(New SqlParameter("@SAPNumber", SqlDbType.VarChar)).Value = sSAPNumber
                cmd.CommandText = sTemp
                sdr = cmd.ExecuteReader
                ' Only the first returned row is used, so duplicate SAP numbers resolve to
                ' whichever part the server returns first.
                If sdr.Read Then
                    'GET BASIC INFORMATION ON THE PART
                    txtSAPNumber.Text = sdr("SAPNumber")
                    txtLessFinish.Text = sdr("LessFinishPartNumber")
                    txtFinish.Text = sdr("FinishPartNumber")
                    txtColorCode.Text = sdr("ColorCode")
                    txtColor.Text = sdr("Color")

                    'ITEM LINK ID
                    ItemLinkID = sdr("ItemLinkID")

                    PartID = sdr("PartID")
                    ' Closed before the production record insert, which runs on the same shared
                    ' connection.
                    sdr.Close()

                    ' Station 5 gets a right side trim plate record and every other station, 6
                    ' included, a rear end cover record. The part's ItemLinkID is passed as the
                    ' item argument and the scan log ID as the log argument.
                    If StationID = "5" Then
                        'CREATE NEW PRODUCTION RECORD
                        txtProductionID.Text = CreateProductionRecord_RightSideTrimPlate(PartID, ItemLinkID, StationScanID, MDI.CURRENTUSER)
                    Else
                        'CREATE NEW PRODUCTION RECORD
                        txtProductionID.Text = CreateProductionRecord_RearEndCover(PartID, ItemLinkID, StationScanID, MDI.CURRENTUSER)
                    End If

                    'GET PSIL RECORDs
                    '====================================================================================================================================
                    sTemp = "SELECT"
                    ' Lists the items linked to the part at this station. Placeholder NULL columns
                    ' keep the result's column order in step with grid columns 13 to 20, and
                    ' ISNULL turns a missing item flag into 0.
                    sTemp = sTemp & " Items.ID AS ItemID,"
                    sTemp = sTemp & " Items.SAPNumber,"
                    sTemp = sTemp & " Items.GMPartNumber,"
                    sTemp = sTemp & " Items.ItemNumber,"
                    sTemp = sTemp & " Items.Description,"
                    sTemp = sTemp & " Items.ColorCode,"
                    sTemp = sTemp & " Items.Color,"
                    sTemp = sTemp & " PartStationItemLink.ID AS PSILID,"
                    sTemp = sTemp & " PartStationItemLink.Qty,"
                    sTemp = sTemp & " PartStationItemLink.PTL,"
                    sTemp = sTemp & " PartStationItemLink.Scan,"
                    sTemp = sTemp & " PartStationItemLink.PTLInputAddress,"
                    sTemp = sTemp & " PartStationItemLink.PTLOutputAddress,"
                    ' Selected as NULL, so for the record just created the loop fills the
                    ' production detail, scan value and trim plate or cover ID cells with empty
                    ' strings.
                    sTemp = sTemp & " NULL AS ProductionDetailID,"
                    sTemp = sTemp & " NULL AS PD_PTL,"
                    sTemp = sTemp & " NULL AS PD_Scan,"
                    sTemp = sTemp & " ISNULL(Items.IsRightSideTrimPlate,0) AS IsRightSideTrimPlate,"
                    sTemp = sTemp & " ISNULL(Items.IsRearEndCover,0) AS IsRearEndCover,"
                    sTemp = sTemp & " NULL AS ScanData,"
                    sTemp = sTemp & " NULL AS RightSideTrimPlateID,"
                    sTemp = sTemp & " NULL AS RearEndCoverID"
                    sTemp = sTemp & " FROM"
                    sTemp = sTemp & " Parts LEFT JOIN PartStationItemLink ON Parts.ID=PartStationItemLink.PartID"
                    sTemp = sTemp & " LEFT JOIN Items ON PartStationItemLink.ItemID=Items.ID"
                    sTemp = sTemp & " WHERE"
                    ' @SAPNumber and @StationID here are the values added for the two earlier
                    ' queries.
                    sTemp = sTemp & " Parts.SAPNumber=@SAPNumber"
                    sTemp = sTemp & " AND PartStationItemLink.StationID=@StationID"
                    sTemp = sTemp & " ORDER BY Items.SAPNumber"

                    cmd.CommandText = sTemp
                    sdr = cmd.ExecuteReader

                    Do While sdr.Read
                        RowIndex = dgItems.Rows.Add()
                        dgItems.Rows.Item(RowIndex).Cells(0).Value = sdr("ItemID")
                        dgItems.Rows.Item(RowIndex).Cells(1).Value = sdr("SAPNumber")
                        dgItems.Rows.Item(RowIndex).Cells(2).Value = sdr("GMPartNumber")
                        dgItems.Rows.Item(RowIndex).Cells(3).Value = sdr("ItemNumber")
                        dgItems.Rows.Item(RowIndex).Cells(4).Value = sdr("Description")
                        dgItems.Rows.Item(RowIndex).Cells(5).Value = sdr("ColorCode")
                        dgItems.Rows.Item(RowIndex).Cells(6).Value = sdr("Color")
                        dgItems.Rows.Item(RowIndex).Cells(7).Value = sdr("PSILID")
                        dgItems.Rows.Item(RowIndex).Cells(8).Value = sdr("Qty")



                        ' PTL links get a red YES and Scan links a yellow YES; a link without the
                        ' flag gets an empty string rather than a NO. Each PTL link's output
                        ' address is passed to WriteOutput with True.
                        If sdr("PTL") = True Then
                            dgItems.Rows.Item(RowIndex).Cells(9).Style.BackColor = Color.Red
                            dgItems.Rows.Item(RowIndex).Cells(9).Value = "YES"
                            IO.WriteOutput(sdr("PTLOutputAddress"), True, False)
                        Else
                            dgItems.Rows.Item(RowIndex).Cells(9).Value = ""
                        End If

                        If sdr("Scan") = True Then
                            dgItems.Rows.Item(RowIndex).Cells(10).Style.BackColor = Color.Yellow
                            dgItems.Rows.Item(RowIndex).Cells(10).Value = "YES"
                        Else
                            dgItems.Rows.Item(RowIndex).Cells(10).Value = ""
                        End If

                        dgItems.Rows.Item(RowIndex).Cells(11).Value = sdr("PTLInputAddress")
                        dgItems.Rows.Item(RowIndex).Cells(12).Value = sdr("PTLOutputAddress")

                        ' DBNull is replaced by an empty string, so columns 13 to 15 and 18 to 20
                        ' never hold DBNull.
                        If sdr("ProductionDetailID") IsNot DBNull.Value Then
                            dgItems.Rows.Item(RowIndex).Cells(13).Value = sdr("ProductionDetailID")
                            dgItems.Rows.Item(RowIndex).Cells(14).Value = sdr("PD_PTL")
                            dgItems.Rows.Item(RowIndex).Cells(15).Value = sdr("PD_Scan")
                        Else
                            dgItems.Rows.Item(RowIndex).Cells(13).Value = ""
                            dgItems.Rows.Item(RowIndex).Cells(14).Value = ""
                            dgItems.Rows.Item(RowIndex).Cells(15).Value = ""
                        End If

                        ' These are 0 or 1 from ISNULL, so an item with no flag value reads as 0.
                        dgItems.Rows.Item(RowIndex).Cells(16).Value = sdr("IsRightSideTrimPlate")
                        dgItems.Rows.Item(RowIndex).Cells(17).Value = sdr("IsRearEndCover")


                        If sdr("ScanData") IsNot DBNull.Value Then
                            dgItems.Rows.Item(RowIndex).Cells(18).Value = sdr("ScanData")
                        Else
                            dgItems.Rows.Item(RowIndex).Cells(18).Value = ""
                        End If

                        If sdr("RightSideTrimPlateID") IsNot DBNull.Value Then
                            dgItems.Rows.Item(RowIndex).Cells(19).Value = sdr("RightSideTrimPlateID")
                        Else
                            dgItems.Rows.Item(RowIndex).Cells(19).Value = ""
                        End If

                        If sdr("RearEndCoverID") IsNot DBNull.Value Then
                            dgItems.Rows.Item(RowIndex).Cells(20).Value = sdr("RearEndCoverID")
                        Else
                            dgItems.Rows.Item(RowIndex).Cells(20).Value = ""
                        End If

                    Loop

                    sdr.Close()

                    ' The follow-up check runs only at stations 5 and 6, after the reader is
                    ' closed and while the connection is still open.
                    If StationID = 5 Then
                        CheckStationStatusPS1()
                    ElseIf StationID = 6 Then
                        CheckStationStatusPS2()
                    End If
                    '====================================================================================================================================
                Else
                    ' The grid was cleared at the start and gets no rows, while the station PTL
                    ' list and the output reset above have already happened. The scan box is
                    ' enabled and focused for a rescan.
                    sdr.Close()
                    errMessage = "PART BARCODE SCANNED NOT FOUND"
                    txtScan.Enabled = True
                    txtScan.Focus()
                End If

                dgItems.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                dgItems.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                dgItems.Refresh()

                Cursor.Current = Cursors.Default

            Catch ex As Exception
                ' After an exception the return value is still whatever errMessage held, usually an
                ' empty string.
                MessageBox.Show(ex.ToString)
            Finally
                ' Runs after success, not-found or exception alike, closing the shared connection
                ' and setting the return value.
                CloseDBConnection()
                ProcessScanStationPreAssembly = errMessage
            End Try

            ' Both boxes are cleared after every attempted scan, so where a badge is asked for,
            ' the next part scan needs a fresh badge entry.
            txtScan.Text = ""
            txtBadge.Text = ""
            txtScan.Focus()
        Else
            txtBadge.Focus()
            ProcessScanStationPreAssembly = errMessage
        End If
    End Function

    ''' <summary>
    ''' Returns True when the scanned text fits the item. For a right side trim plate or rear end
    ''' cover item it must be the numeric ID of a matching production row not used by another
    ''' production. For any other item it must equal the item's GMPartNumber. Returns False on a
    ''' mismatch, or after an exception, which is shown in a message box.
    ''' </summary>
    Private Function ProcessItemScan(ByVal StationID As Long, ByRef txtScan As TextBox, ByVal ItemID As Long, ByVal ProductionID As String) As Boolean
        Dim cmd As New SqlCommand
        Dim sdr As SqlDataReader
        Dim sTemp As String
        Dim IsRightSideTrimPlate As Boolean = False
        Dim IsRearEndCover As Boolean = False
        Dim ModelNumber As String = ""
        Dim bValid As Boolean = False

        Try
            Cursor.Current = Cursors.WaitCursor

            cmd.Connection = MDI.DBConn
            OpenDBConnection()

            'CHECK IF THE ITEM IS RIGHT SIDE TRIM PLATE OR REAR END COVER
            sTemp = "SELECT ISNULL(GMPartNumber,'') AS ModelNumber,ISNULL(IsRightSideTrimPlate,0) AS IsRightSideTrimPlate,ISNULL(IsRearEndCover,0) AS IsRearEndCover FROM Items WHERE ID=@ItemID"

            ' If no Items row has this ID, both flags stay False and ModelNumber stays empty, so
            ' the plain text comparison below decides.
            cmd.Parameters.Add(New SqlParameter("@ItemID", SqlDbType.BigInt)).Value = ItemID
            cmd.CommandText = sTemp
            sdr = cmd.ExecuteReader
            If sdr.Read Then
                IsRightSideTrimPlate = sdr("IsRightSideTrimPlate")
                IsRearEndCover = sdr("IsRearEndCover")

                ModelNumber = sdr("ModelNumber")
            End If
            sdr.Close()

            ' The scan is parsed with GetValue, so a non-numeric scan such as "ABC" becomes 0 in
            ' @ID. These join @ItemID, which stays on cmd for the count queries.
            cmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = GetValue(txtScan.Text)
            cmd.Parameters.Add(New SqlParameter("@ProductionID", SqlDbType.BigInt)).Value = GetValue(ProductionID)

            ' The trim plate flag is tested first, so an item carrying both flags is checked
            ' against ProductionRightSideTrimPlate. The scan is valid only when the count is
            ' exactly 1: the row must have this ID and item, and either no ProductionDetail row
            ' links to it or the linking row belongs to this production. Example: trim plate 1500
            ' linked to production 40, scanned while production 41 runs, fails the WHERE, counts 0
            ' and is rejected.
            If IsRightSideTrimPlate = True Then
                sTemp = "SELECT ISNULL(COUNT(ProductionRightSideTrimPlate.ID),0) AS ItemCount FROM ProductionRightSideTrimPlate LEFT JOIN ProductionDetail ON ProductionRightSideTrimPlate.ID=ProductionDetail.RightSideTrimPlateID WHERE ProductionRightSideTrimPlate.ID=@ID AND ProductionRightSideTrimPlate.ItemID=@ItemID AND (ProductionDetail.ID IS NULL OR ProductionDetail.ProductionID=@ProductionID)"
                cmd.CommandText = sTemp
                If GetValue(cmd.ExecuteScalar) = 1 Then
                    bValid = True
                End If
            ElseIf IsRearEndCover = True Then
                ' Same rule against ProductionRearEndCover, with ProductionDetail.RearEndCoverID
                ' as the link; that link is written by SaveProductionDetail_Scan in MainMod.
                sTemp = "SELECT ISNULL(COUNT(ProductionRearEndCover.ID),0) AS ItemCount FROM ProductionRearEndCover LEFT JOIN ProductionDetail ON ProductionRearEndCover.ID=ProductionDetail.RearEndCoverID WHERE ProductionRearEndCover.ID=@ID AND ProductionRearEndCover.ItemID=@ItemID AND (ProductionDetail.ID IS NULL OR ProductionDetail.ProductionID=@ProductionID)"
                cmd.CommandText = sTemp
                If GetValue(cmd.ExecuteScalar) = 1 Then
                    bValid = True
                End If
            Else
                ' Exact string equality with the scan box text; for example, GMPartNumber "12345"
                ' against a scan of "12345 " with a trailing space is rejected.
                If ModelNumber = txtScan.Text Then
                    bValid = True
                End If
            End If

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
            ' bValid starts False and is set only on a match, so an exception before the check
            ' returns False.
            ProcessItemScan = bValid
        End Try
    End Function
End Class
