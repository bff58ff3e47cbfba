' Runs a station-monitoring and label-scanning form. On load it gives six stations fixed IDs (four
' AS and two PS) and copies each station's I/O addresses from the Stations table into text boxes.
' It then uses those text boxes as the addresses for IO writes and reads, so the addresses must be
' loaded before any IO call. It fills today's scan log and per-station part counter grids from the
' database, registers onDataReceived on the communication object and opens its port, then starts a
' 500 ms scan timer. Enter in the barcode or badge box runs ProcessScan, which logs the scan,
' reloads the log grid, and creates and prints one production record per label. Each database
' method opens and closes the shared MDI.DBConn itself.
Imports System.Data.SqlClient

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The IDs must be set before LoadStationFaultAddresses runs, because it matches each
        ' Stations row's ID against these boxes; rows with any other ID are ignored.
        txtStationIDAS1.Text = "1"
        txtStationIDAS2.Text = "2"
        txtStationIDAS3.Text = "3"
        txtStationIDAS4.Text = "4"
        txtStationIDPS1.Text = "5"
        txtStationIDPS2.Text = "6"

        ' This must come before the IO calls below, which take their addresses from the text boxes
        ' this fills.
        LoadStationFaultAddresses()

        ' ProcessScan treats a disabled txtScanBadge as meaning no badge is needed, so this
        ' setting decides whether a scan waits for a badge.
        If MDI.REQUIREOPERATORBADGEWI = True Then
            txtScanBadge.Enabled = True
            txtScanBadgeAS1.Enabled = True
            txtScanBadgeAS2.Enabled = True
            txtScanBadgeAS3.Enabled = True
            txtScanBadgeAS4.Enabled = True
            txtScanBadgePS1.Enabled = True
            txtScanBadgePS2.Enabled = True
        Else
            txtScanBadge.Enabled = False
            txtScanBadgeAS1.Enabled = False
            txtScanBadgeAS2.Enabled = False
            txtScanBadgeAS3.Enabled = False
            txtScanBadgeAS4.Enabled = False
            txtScanBadgePS1.Enabled = False
            txtScanBadgePS2.Enabled = False
        End If

        LoadGridMain()

        ' Drives each station's alarm output to the current value of its StationFault flag.
        IO.WriteOutput(txtFaultAddressAS1.Text, StationFaultAS1, False)
        IO.WriteOutput(txtFaultAddressAS2.Text, StationFaultAS2, False)
        IO.WriteOutput(txtFaultAddressAS3.Text, StationFaultAS3, False)
        IO.WriteOutput(txtFaultAddressAS4.Text, StationFaultAS4, False)
        IO.WriteOutput(txtFaultAddressPS1.Text, StationFaultPS1, False)
        IO.WriteOutput(txtFaultAddressPS2.Text, StationFaultPS2, False)

        ' Only the four AS stations have a cart release address loaded, and each of those outputs
        ' is set True at startup.
        IO.WriteOutput(txtCartReleaseAddressAS1.Text, True, False)
        IO.WriteOutput(txtCartReleaseAddressAS2.Text, True, False)
        IO.WriteOutput(txtCartReleaseAddressAS3.Text, True, False)
        IO.WriteOutput(txtCartReleaseAddressAS4.Text, True, False)

        'Read I/O to clear from last time
        IO.ReadInput(txtCartClearAddressAS1.Text)
        IO.ReadInput(txtCartClearAddressAS2.Text)
        IO.ReadInput(txtCartClearAddressAS3.Text)
        IO.ReadInput(txtCartClearAddressAS4.Text)

        ' The final station's cart-stop output is switched off at startup.
        IO.WriteOutput(MDI.FINALSTATIONCARTSTOPOUTPUTADDRESS, False, False)

        'Read I/O to clear from last time
        IO.ReadInput(MDI.FINALSTATIONTESTPASSINPUTADDRESS)

        ' This input is read once here, and the result is discarded like the cart-clear reads
        ' above.
        IO.ReadInput(MDI.FINALSTATIONCARTSENSORINPUTADDRESS)

        ' The three flags choose the Parts query. AS grids list parts that are neither trim plates
        ' nor rear covers, PS1 lists rear end covers, and PS2 lists right side trim plates.
        LoadCounterGrids(dgTotalsAS1, True, False, False)
        LoadCounterGrids(dgTotalsAS2, True, False, False)
        LoadCounterGrids(dgTotalsAS3, True, False, False)
        LoadCounterGrids(dgTotalsAS4, True, False, False)
        LoadCounterGrids(dgTotalsPS1, False, False, True)
        LoadCounterGrids(dgTotalsPS2, False, True, False)

        ' The receive handler is registered before the listening port is opened, and the port is
        ' closed again in Main_FormClosing.
        communication.OnDataReceived(AddressOf onDataReceived)
        communication.Open(MDI.SERVERLISTENINGPORT)

        ' Polling starts only after addresses, outputs, grids and communication are set up.
        tmrScan.Interval = 500
        tmrScan.Enabled = True

    End Sub

    Public Sub LoadStationFaultAddresses()
        Dim cmd As New SqlCommand
        Dim SQL As String
        Dim dr As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor
            cmd.Connection = MDI.DBConn
            OpenDBConnection()

            SQL = "SELECT * FROM Stations"
            cmd.CommandText = SQL

            dr = cmd.ExecuteReader
            Do While dr.Read
                ' Because of the ElseIf chain, each row fills at most one station. If two rows
                ' share an ID, the later row overwrites the earlier one. A NULL column cannot
                ' convert to String, so it throws and stops the loop.
                If txtStationIDAS1.Text = dr("ID") Then
                    txtFaultAddressAS1.Text = dr("AlarmOutputAddress")
                    txtCartReleaseAddressAS1.Text = dr("CartReleaseOutputAddress")
                    txtCartClearAddressAS1.Text = dr("CartClearInputAddress")
                    txtTorqueJobAddress1AS1.Text = dr("TorqueJobOutputAddress1")
                    txtTorqueJobAddress2AS1.Text = dr("TorqueJobOutputAddress2")
                    txtTorqueJobAddress3AS1.Text = dr("TorqueJobOutputAddress3")
                    txtTorqueJobStartAddressAS1.Text = dr("TorqueJobStartOutputAddress")
                    txtTorqueJobPassAddressAS1.Text = dr("TorqueJobPassInputAddress")
                ElseIf txtStationIDAS2.Text = dr("ID") Then
                    txtFaultAddressAS2.Text = dr("AlarmOutputAddress")
                    txtCartReleaseAddressAS2.Text = dr("CartReleaseOutputAddress")
                    txtCartClearAddressAS2.Text = dr("CartClearInputAddress")
                    txtTorqueJobAddress1AS2.Text = dr("TorqueJobOutputAddress1")
                    txtTorqueJobAddress2AS2.Text = dr("TorqueJobOutputAddress2")
                    txtTorqueJobAddress3AS2.Text = dr("TorqueJobOutputAddress3")
                    txtTorqueJobStartAddressAS2.Text = dr("TorqueJobStartOutputAddress")
                    txtTorqueJobPassAddressAS2.Text = dr("TorqueJobPassInputAddress")
                ElseIf txtStationIDAS3.Text = dr("ID") Then
                    txtFaultAddressAS3.Text = dr("AlarmOutputAddress")
                    txtCartReleaseAddressAS3.Text = dr("CartReleaseOutputAddress")
                    txtCartClearAddressAS3.Text = dr("CartClearInputAddress")
                    txtTorqueJobAddress1AS3.Text = dr("TorqueJobOutputAddress1")
                    txtTorqueJobAddress2AS3.Text = dr("TorqueJobOutputAddress2")
                    txtTorqueJobAddress3AS3.Text = dr("TorqueJobOutputAddress3")
                    txtTorqueJobStartAddressAS3.Text = dr("TorqueJobStartOutputAddress")
                    txtTorqueJobPassAddressAS3.Text = dr("TorqueJobPassInputAddress")
                ElseIf txtStationIDAS4.Text = dr("ID") Then
                    txtFaultAddressAS4.Text = dr("AlarmOutputAddress")
                    txtCartReleaseAddressAS4.Text = dr("CartReleaseOutputAddress")
                    txtCartClearAddressAS4.Text = dr("CartClearInputAddress")
                    txtTorqueJobAddress1AS4.Text = dr("TorqueJobOutputAddress1")
                    txtTorqueJobAddress2AS4.Text = dr("TorqueJobOutputAddress2")
                    txtTorqueJobAddress3AS4.Text = dr("TorqueJobOutputAddress3")
                    txtTorqueJobStartAddressAS4.Text = dr("TorqueJobStartOutputAddress")
                    txtTorqueJobPassAddressAS4.Text = dr("TorqueJobPassInputAddress")
                ElseIf txtStationIDPS1.Text = dr("ID") Then
                    txtFaultAddressPS1.Text = dr("AlarmOutputAddress")
                ElseIf txtStationIDPS2.Text = dr("ID") Then
                    txtFaultAddressPS2.Text = dr("AlarmOutputAddress")
                End If
            Loop
            dr.Close()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a five-column counter grid with one zeroed row per matching part. The flags are
    ''' tested in the order Part, RearEndCover, RightSideTrimPlate, and the first True one wins. If
    ''' all three are False, SQL stays empty, ExecuteReader throws, and the error is shown, leaving
    ''' the grid with columns but no rows.
    ''' </summary>
    Public Sub LoadCounterGrids(ByRef dg As DataGridView, ByVal Part As Boolean, ByVal RearEndCover As Boolean, ByVal RightSideTrimPlate As Boolean)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader
        Dim Row As Long
        Dim SQL As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            cmd.Connection = MDI.DBConn
            OpenDBConnection()

            ' Rows are cleared first so that a reload replaces the rows instead of appending to
            ' them.
            dg.Rows.Clear()

            dg.ColumnCount = 5
            dg.AllowUserToDeleteRows = False
            dg.AllowUserToOrderColumns = False
            dg.AllowUserToAddRows = False

            dg.Columns(0).HeaderText = "SAP Number"
            dg.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            dg.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dg.Columns(0).ReadOnly = True

            dg.Columns(1).HeaderText = "Accepted Parts"
            dg.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            dg.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dg.Columns(1).ReadOnly = True

            dg.Columns(2).HeaderText = "Rejected Parts"
            dg.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            dg.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dg.Columns(2).ReadOnly = True

            dg.Columns(3).HeaderText = "Last Cycle Time"
            dg.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            dg.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dg.Columns(3).ReadOnly = True

            dg.Columns(4).HeaderText = "Last Run Time Stamp"
            dg.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            dg.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dg.Columns(4).ReadOnly = True
            ' The hidden column holds a timestamp, which is seeded with Now when each row is
            ' added.
            dg.Columns(4).Visible = False

            ' Auto-sizing is off while rows are added and is set to AllCells afterwards, so sizing
            ' is done once rather than for every row.
            dg.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            dg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

            dg.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            If Part = True Then
                SQL = "SELECT SAPNumber FROM Parts WHERE IsRightSideTrimPlate=0 AND IsRearEndCover=0 ORDER BY SAPNumber"
            ElseIf RearEndCover = True Then
                SQL = "SELECT SAPNumber FROM Parts WHERE IsRearEndCover=1 ORDER BY SAPNumber"
            ElseIf RightSideTrimPlate = True Then
                SQL = "SELECT SAPNumber FROM Parts WHERE IsRightSideTrimPlate=1 ORDER BY SAPNumber"
            End If

            cmd.CommandText = SQL
            dr = cmd.ExecuteReader
            Do While dr.Read
                ' Rows.Add returns the index of the new row, and that index is used to fill its
                ' cells.
                Row = dg.Rows.Add
                dg.Rows(Row).Cells(0).Value = dr("SAPNumber")
                ' Counts start at 0 and cycle time starts empty on every load, so calling this
                ' method again resets the grid's counters.
                dg.Rows(Row).Cells(1).Value = 0
                dg.Rows(Row).Cells(2).Value = 0
                dg.Rows(Row).Cells(3).Value = ""
                dg.Rows(Row).Cells(4).Value = Now
            Loop
            dr.Close()

            dg.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            dg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            dg.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            dg.Refresh()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the communication port that Main_Load opened.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        communication.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds dgMain from today's LogMain rows, newest ID first, and writes the row count and
    ''' quantity total to the two summary boxes.
    ''' </summary>
    Public Sub LoadGridMain()
        Dim cmd As New SqlCommand
        Dim SQL As String
        Dim dr As SqlDataReader
        Dim Count As Long = 0
        Dim TotalQuantity As Long = 0

        Dim Row As Long

        Try
            Cursor.Current = Cursors.WaitCursor
            cmd.Connection = MDI.DBConn
            OpenDBConnection()
            dgMain.Rows.Clear()

            dgMain.ColumnCount = 8
            dgMain.AllowUserToDeleteRows = False
            dgMain.AllowUserToOrderColumns = False
            dgMain.AllowUserToAddRows = False

            dgMain.Columns(0).HeaderText = "ID"
            dgMain.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            dgMain.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgMain.Columns(0).ReadOnly = True

            dgMain.Columns(1).HeaderText = "Date/Time of Scan"
            dgMain.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            dgMain.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgMain.Columns(1).ReadOnly = True

            dgMain.Columns(2).HeaderText = "SAP Part Number"
            dgMain.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            dgMain.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgMain.Columns(2).ReadOnly = True

            dgMain.Columns(3).HeaderText = "Quantity"
            dgMain.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            dgMain.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgMain.Columns(3).ReadOnly = True

            dgMain.Columns(4).HeaderText = "Reference Number"
            dgMain.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            dgMain.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgMain.Columns(4).ReadOnly = True

            dgMain.Columns(5).HeaderText = "Scanned Data"
            dgMain.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            dgMain.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgMain.Columns(5).ReadOnly = True

            dgMain.Columns(6).HeaderText = "Error"
            dgMain.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            dgMain.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgMain.Columns(6).ReadOnly = True

            dgMain.Columns(7).HeaderText = "User"
            dgMain.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            dgMain.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgMain.Columns(7).ReadOnly = True

            dgMain.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            dgMain.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

            dgMain.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' CAST to DATE compares calendar days only, and GETDATE uses the SQL server's clock,
            ' so "today" follows the server's date.
            SQL = "SELECT * FROM LogMain WHERE CAST(LogDate AS DATE)=CAST(GETDATE() AS DATE) ORDER BY ID DESC"
            cmd.CommandText = SQL
            dr = cmd.ExecuteReader
            Do While dr.Read
                'Add data to the new row
                Row = dgMain.Rows.Add

                dgMain.Rows(Row).Cells(0).Value = dr("ID")
                dgMain.Rows(Row).Cells(1).Value = dr("LogDate")
                dgMain.Rows(Row).Cells(2).Value = dr("PartName")
                dgMain.Rows(Row).Cells(3).Value = dr("Quantity")
                dgMain.Rows(Row).Cells(4).Value = dr("ReferenceNumber")
                dgMain.Rows(Row).Cells(5).Value = dr("SAPBarcode")
                dgMain.Rows(Row).Cells(6).Value = dr("ErrorMsg")
                dgMain.Rows(Row).Cells(7).Value = dr("EnteredBy")

                ' Count counts the log rows, and TotalQuantity sums their quantities through
                ' GetValue. For example, two rows with quantities 3 and 5 give 2 orders and 8
                ' labels.
                Count = Count + 1

                TotalQuantity = TotalQuantity + GetValue(dr("Quantity"))

            Loop
            dgMain.AutoResizeColumns()
            dr.Close()
            ' The Long totals are converted to text implicitly; if the query fails, both boxes
            ' keep their previous values.
            txtMainOrdersScanned.Text = Count
            txtMainLabelCount.Text = TotalQuantity
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the barcode box and Enter in the badge box both call ProcessScan, so either field
    ''' can complete a scan.
    ''' </summary>
    Private Sub txtSAPBC_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSAPBC.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessScan()
        End If
    End Sub

    ''' <summary>
    ''' Needs a barcode, plus a badge whenever the badge box is enabled. If either is missing, focus
    ''' moves to the badge box and nothing is logged. For example, with badges required and only a
    ''' barcode entered, focus jumps to the badge box, and a badge followed by Enter then completes
    ''' the scan.
    ''' </summary>
    Private Sub ProcessScan()
        Dim LogID As Long
        Dim PartProdID As Long = 0

        LogID = 0

        If txtSAPBC.Text <> "" And (txtScanBadge.Enabled = False Or (txtScanBadge.Enabled = True And txtScanBadge.Text <> "")) Then


            ' The SAPLabelData built from the barcode text supplies every field that is logged and
            ' checked below.
            Dim SLD As New SAPLabelData(txtSAPBC.Text)

            ' The scan is logged before ErrorMsg is checked, so failed scans also appear in the
            ' log grid, which is reloaded right away.
            LogID = LogSAPBCScan(SLD.BC, txtScanBadge.Text, SLD.PartID, SLD.PartName, SLD.Quantity, SLD.ErrorMsg)
            LoadGridMain()
            If SLD.ErrorMsg = "" Then
                Dim Result As DialogResult = DialogResult.Yes
                ' A quantity above the threshold asks for confirmation; for example, a threshold
                ' of 10 and a quantity of 12 shows the prompt. Answering No skips record creation
                ' and printing, but the log row already exists.
                If SLD.Quantity > MDI.LABELPRINTQTYTHRESHOLD Then
                    Result = MsgBox("The Label Qty of " & SLD.Quantity & " is greater than the recommended run quantity. Are you sure you want to continue?", MsgBoxStyle.YesNo, "Label Quantity")
                End If
                If Result = DialogResult.Yes Then
                    ' Each unit gets its own production record, with x running from 1 to Quantity,
                    ' and its label is printed straight away. A quantity of 0 or less creates
                    ' nothing.
                    For x As Long = 1 To SLD.Quantity
                        PartProdID = CreateProductionRecord(SLD.PartID, LogID, MDI.CURRENTUSER, x, SLD.Quantity)
                        PrintLabel_Build(PartProdID)
                    Next
                End If
            Else
                MsgBox(SLD.ErrorMsg, MsgBoxStyle.OkOnly, "Error With Scan")
            End If
            ' Both boxes are cleared whether the scan succeeded or not, so each new scan needs a
            ' fresh badge when badges are required.
            txtScanBadge.Text = ""
            txtSAPBC.Text = ""
            txtSAPBC.Focus()
        Else
            txtScanBadge.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter here re-runs the same checks, so a barcode entered first completes once the badge is
    ''' scanned.
    ''' </summary>
    Private Sub txtScanBadge_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanBadge.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessScan()
        End If
    End Sub


End Class
