' Maintains one row of the Parts table and the rows tied to it in PartStationLink,
' PartStationItemLink, PartAlerts and PartTestInstructionLink, all through the shared connection
' MDI.DBConn. The Load handler fills the lookup combos. Choosing an entry in cmbPart clears the
' form and calls LoadPart, which fills the header fields and then reloads the station-item, alert
' and test-instruction grids. Each child save needs the part's key in txtID.Text, so a new part
' must be saved before any child row can be stored; station items and torque settings also key on
' the cmbStation selection. Each database method opens the connection with OpenDBConnection, runs
' its command and calls CloseDBConnection in Finally. Edit panels work as an upsert: an empty
' hidden ID box means INSERT and a filled one means UPDATE.
Imports System.Data.SqlClient

''' <summary>
''' Maintenance form for one part and its station items, torque settings, alerts and test
''' instructions. Each panel has its own dirty flag: NotSaved for the part header, NotSavedPartItem for
''' station items, NotSavedAlert for alerts and NotSavedTI for test instructions.
''' </summary>
Public Class PartEntryEdit
    ''' <summary>
    ''' Consulted by the Exit, New and FormClosing handlers before they discard the header.
    ''' ClearForm, SaveItem and LoadPart reset it to False.
    ''' </summary>
    Dim NotSaved As Boolean = False
    ''' <summary>
    ''' Consulted before the station-item editor is replaced by a grid click or the New button.
    ''' LoadPartItemGrid, SavePartItem, SaveItem and LoadPart reset it.
    ''' </summary>
    Dim NotSavedPartItem As Boolean = False
    ''' <summary>
    ''' Consulted before the alert editor is replaced. LoadAlertGrid and SaveAlert reset it, and the
    ''' alert click and New handlers reset it on their No path.
    ''' </summary>
    Dim NotSavedAlert As Boolean = False
    ''' <summary>
    ''' Consulted before the test-instruction editor is replaced. LoadTIGrid and SaveTI reset it,
    ''' and the matching click and New handlers reset it on their No path.
    ''' </summary>
    Dim NotSavedTI As Boolean = False

    ''' <summary>
    ''' Rebuilds cmbPart from every Parts row in SAPNumber order, keyed by Parts.ID. SaveItem calls
    ''' this again after each save so that a new or renamed part shows up in the list.
    ''' </summary>
    Private Sub LoadParts()
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor
            ' The list is emptied first so that repeated calls from SaveItem replace the entries
            ' instead of appending duplicates.
            cmbPart.Items.Clear()

            Command.Connection = MDI.DBConn
            OpenDBConnection()

            ' ISNULL turns NULL flag columns into 0, so the IIf tests below always get a value
            ' that converts to Boolean instead of DBNull.
            Command.CommandText = "SELECT ID,SAPNumber,ISNULL(IsRightSideTrimPlate,0) AS IsRightSideTrimPlate,ISNULL(IsRearEndCover,0) AS IsRearEndCover FROM Parts ORDER BY SAPNumber"
            DBReader = Command.ExecuteReader()

            While DBReader.Read()
                ' The label is SAPNumber plus a suffix. For example, a row with SAPNumber 1234 and
                ' IsRightSideTrimPlate = 1 shows "1234 (Right Side Trim Plate)". When both flags
                ' are set, only the right-side suffix appears, because it is tested first.
                cmbPart.Items.Add(New ListItem(DBReader("ID"), DBReader("SAPNumber") & IIf(DBReader("IsRightSideTrimPlate"), " (Right Side Trim Plate)", IIf(DBReader("IsRearEndCover"), " (Rear End Cover)", ""))))
            End While
            ' The reader is closed here, before the Finally block closes the connection.
            DBReader.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' On any failure the full exception text is shown, and the combo keeps whatever rows
            ' were added before the error.
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Fills two combos from a single pass over Items, and both use Items.ID as the key. cmbItem
    ''' gets a long label for choosing station items, while cmbItemLink shows only SAPNumber,
    ''' because it feeds the part header's ItemLinkID.
    ''' </summary>
    Private Sub LoadItems()
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor
            ' Both lists are cleared so that a reload does not duplicate entries in either one.
            cmbItem.Items.Clear()
            cmbItemLink.Items.Clear()

            Command.Connection = MDI.DBConn
            OpenDBConnection()

            Command.CommandText = "SELECT ID,SAPNumber,GMPartNumber,ItemNumber,Description FROM Items ORDER BY SAPNumber"
            DBReader = Command.ExecuteReader()

            While DBReader.Read()
                ' The label joins four columns with " - ", for example "1234 - 5678 - 9 -
                ' Bracket", so that items with similar numbers can be told apart.
                cmbItem.Items.Add(New ListItem(DBReader("ID"), DBReader("SAPNumber") & " - " & DBReader("GMPartNumber") & " - " & DBReader("ItemNumber") & " - " & DBReader("Description")))
                cmbItemLink.Items.Add(New ListItem(DBReader("ID"), DBReader("SAPNumber")))
            End While
            DBReader.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the Stations list into two combos. cmbStation is keyed by Stations.ID for torque
    ''' settings and station items. cmbTestInstructionStation uses the same list, but SaveTI stores
    ''' its display text rather than the ID.
    ''' </summary>
    Private Sub LoadStations()
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor
            cmbStation.Items.Clear()
            cmbTestInstructionStation.Items.Clear()

            Command.Connection = MDI.DBConn
            OpenDBConnection()

            Command.CommandText = "SELECT ID,Name FROM Stations ORDER BY Name"
            DBReader = Command.ExecuteReader()

            While DBReader.Read()
                cmbStation.Items.Add(New ListItem(DBReader("ID"), DBReader("Name")))
                cmbTestInstructionStation.Items.Add(New ListItem(DBReader("ID"), DBReader("Name")))
            End While
            DBReader.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbTestInstructions with every TestInstructions row, ordered by name and keyed by ID.
    ''' SaveTI stores this ID in PartTestInstructionLink.
    ''' </summary>
    Private Sub LoadTestInstructions()
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor
            cmbTestInstructions.Items.Clear()

            Command.Connection = MDI.DBConn
            OpenDBConnection()

            Command.CommandText = "SELECT ID,Name FROM TestInstructions ORDER BY Name"
            DBReader = Command.ExecuteReader()

            While DBReader.Read()
                cmbTestInstructions.Items.Add(New ListItem(DBReader("ID"), DBReader("Name")))
            End While
            DBReader.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Yes saves but leaves the form open. No disposes the form. Cancel, or closing the prompt,
    ''' does nothing.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The default is No, so when NotSaved is False the form is disposed without a prompt.
        ' MsgBox returns a MsgBoxResult, whose Yes, No and Cancel have the same numeric values as
        ' DialogResult, so the comparisons below hold.
        Dim ChangesSaved As DialogResult = Windows.Forms.DialogResult.No
        If NotSaved Then
            ChangesSaved = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If ChangesSaved = Windows.Forms.DialogResult.Yes Then
            SaveItem()
        ElseIf ChangesSaved = Windows.Forms.DialogResult.No Then
            Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Starts a blank part. Yes saves the current one instead and leaves it on screen. No clears
    ''' everything so that the next SaveItem inserts a new Parts row. Cancel leaves the form as it
    ''' is.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim ChangesSaved As DialogResult = Windows.Forms.DialogResult.No
        If NotSaved Then
            ChangesSaved = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If ChangesSaved = Windows.Forms.DialogResult.Yes Then
            SaveItem()
        ElseIf ChangesSaved = Windows.Forms.DialogResult.No Then
            NotSaved = False
            ClearForm()
            ' If a part was selected, deselecting it raises cmbPart_SelectedIndexChanged. That
            ' handler runs ClearForm again and skips LoadPart because the index is -1.
            cmbPart.SelectedIndex = -1
            txtSAPNumber.Focus()
            ' The flag is reset once more after the deselection and focus change, so that any
            ' handler those steps raised cannot leave the form marked dirty.
            NotSaved = False
        End If
    End Sub

    ''' <summary>
    ''' Empties the header fields, all three edit panels and all three grids. cmbPart is left alone,
    ''' which matters because cmbPart_SelectedIndexChanged calls this method first. The torque
    ''' fields and cmbStation are not touched here; ClearStation resets the torque fields when the
    ''' station changes.
    ''' </summary>
    Private Sub ClearForm()
        txtID.Text = ""
        txtSAPNumber.Text = ""
        txtLessFinishPartNumber.Text = ""
        txtFinishPartNumber.Text = ""
        txtColorCode.Text = ""
        txtColor.Text = ""
        txtEnteredBy.Text = ""
        txtEditedBy.Text = ""
        chkIsRearEndCover.Checked = False
        chkIsRightSideTrimPlate.Checked = False
        ' With no link selected, SaveItem writes NULL to ItemLinkID.
        cmbItemLink.SelectedIndex = -1

        ClearPartItem()
        ' Only the rows are removed. The columns set up by LoadPartItemGrid stay, so the empty
        ' grid keeps its headers.
        dgPartItem.Rows.Clear()
        ClearAlert()
        dgAlert.Rows.Clear()
        ClearTestInstructions()
        dgTestInstruction.Rows.Clear()
        NotSaved = False
    End Sub

    ''' <summary>
    ''' Emptying txtPartItemID makes the next SavePartItem insert a new PartStationItemLink row
    ''' instead of updating the one last shown.
    ''' </summary>
    Private Sub ClearPartItem()
        txtPartItemID.Text = ""
        cmbItem.SelectedIndex = -1
        txtQty.Text = ""
        chkPTL.Checked = False
        chkScan.Checked = False
        chkTest.Checked = False
        txtPTLInputAddress.Text = ""
        txtPTLOutputAddress.Text = ""
        txtPartItemEnteredBy.Text = ""
        txtPartItemEditedBy.Text = ""
    End Sub

    ''' <summary>
    ''' Emptying txtPartStationLinkID makes the next SaveStationTorque insert.
    ''' cmbStation_SelectedIndexChanged runs this before LoadStationInfo, so a station with no
    ''' PartStationLink row shows blank values.
    ''' </summary>
    Private Sub ClearStation()
        txtPartStationLinkID.Text = ""
        chkRequiresTorque.Checked = False
        txtTorqueJobOutput1.Text = ""
        txtTorqueJobOutput2.Text = ""
        txtTorqueJobOutput3.Text = ""
    End Sub

    ''' <summary>
    ''' Emptying txtAlertID makes the next SaveAlert insert. The expiry picker goes back to midnight
    ''' of today.
    ''' </summary>
    Private Sub ClearAlert()
        txtAlertID.Text = ""
        dtAlertExpire.Value = Now.Date
        txtAlert.Text = ""
        txtEnteredByAlert.Text = ""
        txtEditedByAlert.Text = ""
    End Sub

    ''' <summary>
    ''' Emptying txtTestInstructionID makes the next SaveTI insert rather than update.
    ''' </summary>
    Private Sub ClearTestInstructions()
        txtTestInstructionID.Text = ""
        cmbTestInstructions.SelectedIndex = -1
        cmbTestInstructionStation.SelectedIndex = -1
        txtTestInstructionOrder.Text = ""
        txtEnteredByTestInstruction.Text = ""
        txtEditedByTestInstruction.Text = ""
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveItem()
    End Sub

    ''' <summary>
    ''' Validates, then inserts or updates the Parts row shown in the header. ReloadItem is an
    ''' Object that is converted to Boolean at the If below, so passing False skips rebuilding
    ''' cmbPart. Callers that pass nothing get True.
    ''' </summary>
    Public Sub SaveItem(Optional ByVal ReloadItem As Object = True) ' reload item after save
        Dim Command As New SqlCommand
        Dim SQLStr As String

        If txtSAPNumber.Text <> "" Then
            ' The save goes ahead only when CheckDuplicatePart returns True for this ID and
            ' number; otherwise the duplicate-number message below is shown and nothing is
            ' written.
            If CheckDuplicatePart(txtID.Text, txtSAPNumber.Text) Then
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Command.Connection = MDI.DBConn
                    OpenDBConnection()

                    ' An empty txtID means the part has never been stored. The same test is
                    ' repeated further down to choose between ExecuteNonQuery and ExecuteScalar,
                    ' so the two tests must stay in step.
                    If txtID.Text <> "" Then ' edit old
                        SQLStr = "UPDATE Parts SET SAPNumber=@SAPNumber,LessFinishPartNumber=@LessFinishPartNumber,FinishPartNumber=@FinishPartNumber,ColorCode=@ColorCode,Color=@Color,EditedDate=GETDATE(),EditedBy=@EditedBy,IsRearEndCover=@IsRearEndCover,IsRightSideTrimPlate=@IsRightSideTrimPlate,ItemLinkID=@ItemLinkID WHERE ID=@ID"
                        ' The ID text is converted to BigInt when the command runs. Non-numeric
                        ' text fails there and is reported by the Catch.
                        Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtID.Text
                        Command.CommandText = SQLStr
                    Else
                        ' The batch ends with SELECT scope_identity(), so ExecuteScalar returns
                        ' the new Parts.ID. EnteredBy and EditedBy both take @EditedBy, so a new
                        ' row starts with matching entered and edited stamps.
                        SQLStr = "INSERT INTO Parts (SAPNumber,LessFinishPartNumber,FinishPartNumber,ColorCode,Color,EnteredDate,EnteredBy,EditedDate,EditedBy,IsRearEndCover,IsRightSideTrimPlate,ItemLinkID) VALUES(@SAPNumber,@LessFinishPartNumber,@FinishPartNumber,@ColorCode,@Color,GETDATE(),@EditedBy,GETDATE(),@EditedBy,@IsRearEndCover,@IsRightSideTrimPlate,@ItemLinkID);SELECT scope_identity();"
                        Command.CommandText = SQLStr
                    End If

                    Command.Parameters.Add(New SqlParameter("@SAPNumber", SqlDbType.VarChar)).Value = txtSAPNumber.Text
                    Command.Parameters.Add(New SqlParameter("@LessFinishPartNumber", SqlDbType.VarChar)).Value = txtLessFinishPartNumber.Text
                    Command.Parameters.Add(New SqlParameter("@FinishPartNumber", SqlDbType.VarChar)).Value = txtFinishPartNumber.Text
                    Command.Parameters.Add(New SqlParameter("@ColorCode", SqlDbType.VarChar)).Value = txtColorCode.Text
                    Command.Parameters.Add(New SqlParameter("@Color", SqlDbType.VarChar)).Value = txtColor.Text
                    ' Both branches stamp the row with MDI.CURRENTUSER. The timestamps come from
                    ' the server's GETDATE() rather than the client clock.
                    Command.Parameters.Add(New SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER
                    Command.Parameters.Add(New SqlParameter("@IsRearEndCover", SqlDbType.Bit)).Value = chkIsRearEndCover.Checked
                    Command.Parameters.Add(New SqlParameter("@IsRightSideTrimPlate", SqlDbType.Bit)).Value = chkIsRightSideTrimPlate.Checked

                    ' When no link is selected, ItemLinkID is written as NULL. LoadPart then
                    ' leaves cmbItemLink unselected for that part.
                    If cmbItemLink.SelectedIndex >= 0 Then
                        Command.Parameters.Add(New SqlParameter("@ItemLinkID", SqlDbType.BigInt)).Value = CType(cmbItemLink.SelectedItem, ListItem).ID.ToString
                    Else
                        Command.Parameters.Add(New SqlParameter("@ItemLinkID", SqlDbType.BigInt)).Value = DBNull.Value
                    End If

                    If txtID.Text <> "" Then ' edit old
                        Command.ExecuteNonQuery()
                    Else
                        ' scope_identity() returns a numeric value, which becomes text here; for
                        ' example, 42 becomes "42". Because txtID is no longer empty, the next
                        ' save of this part takes the UPDATE branch.
                        txtID.Text = Command.ExecuteScalar()
                    End If
                    NotSaved = False
                    NotSavedPartItem = False

                    ' The part list is rebuilt so that the new or changed SAPNumber appears.
                    ' LoadItemInCombo then receives cmbPart and the saved ID.
                    If ReloadItem Then
                        LoadParts()
                        LoadItemInCombo(cmbPart, txtID.Text, True)
                        txtSAPNumber.Focus()
                    End If
                    ' The flags are reset again after the reload, because the reload can raise
                    ' cmbPart's change handler and run ClearForm and LoadPart; this leaves the
                    ' header and station-item panels marked clean afterward.
                    NotSaved = False
                    NotSavedPartItem = False
                    Cursor.Current = Cursors.Default
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                Finally
                    CloseDBConnection()
                End Try
            Else
                MessageBox.Show("This Part Number is already used. Part Numbers must be unique.", "Duplicate Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("You must enter a SAP Part Number before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Reads one Parts row by ID into the header, then reloads the three child grids for it.
    ''' cmbStation is reset, so the station-item grid comes back empty until a station is chosen. If
    ''' no row matches, the header fields keep their current values.
    ''' </summary>
    Public Sub LoadPart(ByVal ID As String)
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader

        Try
            Cursor.Current = Cursors.WaitCursor
            Command.Connection = MDI.DBConn
            OpenDBConnection()

            ' LoadItemInCombo receives cmbPart and the requested ID before the Parts row is read.
            LoadItemInCombo(cmbPart, ID, True)
            Command.CommandText = "SELECT * FROM Parts WHERE ID=@ID"
            Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = ID
            DBReader = Command.ExecuteReader()

            If DBReader.Read() Then
                txtID.Text = DBReader("ID")
                txtSAPNumber.Text = DBReader("SAPNumber")
                txtLessFinishPartNumber.Text = DBReader("LessFinishPartNumber")
                txtFinishPartNumber.Text = DBReader("FinishPartNumber")
                txtColorCode.Text = DBReader("ColorCode")
                txtColor.Text = DBReader("Color")
                ' The audit boxes show "user - date", built by concatenating the two columns.
                txtEnteredBy.Text = DBReader("EnteredBy") & " - " & DBReader("EnteredDate")
                txtEditedBy.Text = DBReader("EditedBy") & " - " & DBReader("EditedDate")
                chkIsRearEndCover.Checked = DBReader("IsRearEndCover")
                chkIsRightSideTrimPlate.Checked = DBReader("IsRightSideTrimPlate")
                ' A NULL ItemLinkID skips this call, so cmbItemLink keeps the unselected state set
                ' by ClearForm.
                If Not DBReader("ItemLinkID") Is DBNull.Value Then LoadItemInCombo(cmbItemLink, DBReader("ItemLinkID"), True)
            End If
            DBReader.Close()
            Cursor.Current = Cursors.Default

            ' Setting -1 still raises cmbStation_SelectedIndexChanged, but that handler acts only
            ' when the index is 0 or more, so no station data is loaded here.
            cmbStation.SelectedIndex = -1
            ' Each grid loader opens and closes the connection itself. They run after this
            ' method's reader is closed, and this method's Finally closes the connection again.
            LoadPartItemGrid()
            LoadAlertGrid()
            LoadTIGrid()
            ' The flags are reset last, after the grid loads, so that loading a part never counts
            ' as an unsaved change.
            NotSaved = False
            NotSavedPartItem = False
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the torque fields from the PartStationLink row for the current part and the selected
    ''' station. If no row exists, the fields keep what ClearStation set, so a later
    ''' SaveStationTorque inserts. If no station is selected, the cast gives Nothing, the .ID access
    ''' throws, and the Catch reports it.
    ''' </summary>
    Public Sub LoadStationInfo()
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader
        Dim SQLStr As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            Command.Connection = MDI.DBConn
            OpenDBConnection()

            SQLStr = "SELECT * FROM PartStationLink"
            SQLStr &= " WHERE PartID=@PartID AND StationID=@StationID"
            Command.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = txtID.Text
            ' The station key comes from the selected ListItem's ID, passed as text and converted
            ' to BigInt when the command runs.
            Command.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = CType(cmbStation.SelectedItem, ListItem).ID.ToString
            Command.CommandText = SQLStr
            DBReader = Command.ExecuteReader()

            ' Only the first matching row is used; any further rows for the same part and station
            ' are ignored.
            If DBReader.Read() Then
                txtPartStationLinkID.Text = DBReader("ID")
                chkRequiresTorque.Checked = DBReader("TorqueRequired")
                txtTorqueJobOutput1.Text = DBReader("TorqueJobOutput1")
                txtTorqueJobOutput2.Text = DBReader("TorqueJobOutput2")
                txtTorqueJobOutput3.Text = DBReader("TorqueJobOutput3")
            End If
            DBReader.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Yes cancels the close and saves, so the form stays open and the user must close it again. No
    ''' lets the close continue. Cancel stops the close. When NotSaved is False the default No
    ''' applies, and the form closes without a prompt.
    ''' </summary>
    Private Sub PartEntryEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ChangesSaved As DialogResult = Windows.Forms.DialogResult.No
        If NotSaved Then
            ChangesSaved = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If ChangesSaved = Windows.Forms.DialogResult.Yes Then
            e.Cancel = True
            SaveItem()
        ElseIf ChangesSaved = Windows.Forms.DialogResult.No Then
            Return
        Else
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Places the form at the top-left corner and fills the lookup combos before the user can pick
    ''' a part. The combos must be filled first, because LoadPart and the grid click handlers select
    ''' entries in them by ID.
    ''' </summary>
    Private Sub PartEntryEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgPartItem.DoubleBuffered(True)
        Me.Left = 0
        Me.Top = 0
        LoadParts()
        LoadItems()
        LoadStations()
        LoadTestInstructions()
        ' The alert expiry picker starts at midnight today, the same value ClearAlert uses.
        dtAlertExpire.Value = Now.Date
        cmbPart.Focus()
    End Sub

    ''' <summary>
    ''' Redefines the 15 grid columns on every call, then adds rows only when the part is saved and
    ''' a station is selected; otherwise the grid shows headers with no rows. dgPartItem_CellClick
    ''' reads cells by index, so column 0 must stay the link ID, 1 the item ID, 7 Qty, 8 to 10 the
    ''' flags, 11 and 12 the addresses, and 13 and 14 the audit text.
    ''' </summary>
    Public Sub LoadPartItemGrid()
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader
        Dim SQLStr As String
        Dim RN As Long

        Try
            Cursor.Current = Cursors.WaitCursor

            Command.Connection = MDI.DBConn
            OpenDBConnection()

            ' Rows are removed before the columns are set, so an earlier load never leaves stale
            ' rows.
            dgPartItem.Rows.Clear()

            ' Setting ColumnCount creates plain text columns until there are 15. The settings
            ' below then apply the same header text, alignment and read-only state each time.
            dgPartItem.ColumnCount = 15
            dgPartItem.AllowUserToDeleteRows = False
            dgPartItem.AllowUserToOrderColumns = False
            dgPartItem.AllowUserToAddRows = False
            dgPartItem.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            dgPartItem.Columns(0).HeaderText = "Link ID"
            dgPartItem.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgPartItem.Columns(0).ReadOnly = True
            ' The two ID columns are frozen, so they stay visible while the wide description and
            ' address columns scroll horizontally.
            dgPartItem.Columns(0).Frozen = True

            dgPartItem.Columns(1).HeaderText = "Item ID"
            dgPartItem.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgPartItem.Columns(1).ReadOnly = True
            dgPartItem.Columns(1).Frozen = True

            dgPartItem.Columns(2).HeaderText = "SAP Number"
            dgPartItem.Columns(2).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(2).ReadOnly = True

            dgPartItem.Columns(3).HeaderText = "GM Part #"
            dgPartItem.Columns(3).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(3).ReadOnly = True

            dgPartItem.Columns(4).HeaderText = "Item Number"
            dgPartItem.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(4).ReadOnly = True

            dgPartItem.Columns(5).HeaderText = "Description"
            dgPartItem.Columns(5).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(5).ReadOnly = True

            dgPartItem.Columns(6).HeaderText = "Color Code"
            dgPartItem.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(6).ReadOnly = True

            dgPartItem.Columns(7).HeaderText = "Qty"
            dgPartItem.Columns(7).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(7).ReadOnly = True

            dgPartItem.Columns(8).HeaderText = "PTL"
            dgPartItem.Columns(8).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(8).ReadOnly = True

            dgPartItem.Columns(9).HeaderText = "Scan"
            dgPartItem.Columns(9).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(9).ReadOnly = True

            dgPartItem.Columns(10).HeaderText = "Test"
            dgPartItem.Columns(10).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(10).ReadOnly = True

            dgPartItem.Columns(11).HeaderText = "PTL Input Address"
            dgPartItem.Columns(11).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(11).ReadOnly = True

            dgPartItem.Columns(12).HeaderText = "PTL Output Address"
            dgPartItem.Columns(12).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(12).ReadOnly = True

            dgPartItem.Columns(13).HeaderText = "Entered"
            dgPartItem.Columns(13).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(13).ReadOnly = True

            dgPartItem.Columns(14).HeaderText = "Edited"
            dgPartItem.Columns(14).SortMode = DataGridViewColumnSortMode.Automatic
            dgPartItem.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgPartItem.Columns(14).ReadOnly = True

            dgPartItem.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            dgPartItem.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            dgPartItem.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Both conditions are evaluated because And does not short-circuit. Both must hold
            ' before the selected station's ID is read below.
            If txtID.Text <> "" And cmbStation.SelectedIndex >= 0 Then
                SQLStr = "SELECT PartStationItemLink.ID AS PSILID,Items.ID AS ItemID,Items.SAPNumber,Items.GMPartNumber,Items.ItemNumber,Items.Description,Items.ColorCode,PartStationItemLink.Qty,PartStationItemLink.PTL,PartStationItemLink.Scan,PartStationItemLink.Test,PartStationItemLink.PTLInputAddress,PartStationItemLink.PTLOutputAddress,PartStationItemLink.EnteredBy,PartStationItemLink.EnteredDate,PartStationItemLink.EditedBy,PartStationItemLink.EditedDate"
                ' With a LEFT JOIN, a link row whose item no longer exists in Items still appears.
                ' Its item columns are then NULL.
                SQLStr &= " FROM PartStationItemLink LEFT JOIN Items ON PartStationItemLink.ItemID=Items.ID "
                SQLStr &= " WHERE PartStationItemLink.PartID=@PartID AND PartStationItemLink.StationID=@StationID"
                SQLStr &= " ORDER BY Items.SAPNumber"
                Command.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = txtID.Text
                Command.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = CType(cmbStation.SelectedItem, ListItem).ID.ToString
                Command.CommandText = SQLStr
                DBReader = Command.ExecuteReader()

                While DBReader.Read()
                    ' Rows.Add returns the index of the new row, and each cell of that row is
                    ' filled by position.
                    RN = dgPartItem.Rows.Add()

                    dgPartItem.Rows(RN).Cells(0).Value = DBReader("PSILID")
                    dgPartItem.Rows(RN).Cells(1).Value = DBReader("ItemID")
                    dgPartItem.Rows(RN).Cells(2).Value = DBReader("SAPNumber")
                    dgPartItem.Rows(RN).Cells(3).Value = DBReader("GMPartNumber")
                    dgPartItem.Rows(RN).Cells(4).Value = DBReader("ItemNumber")
                    dgPartItem.Rows(RN).Cells(5).Value = DBReader("Description")
                    dgPartItem.Rows(RN).Cells(6).Value = DBReader("ColorCode")
                    dgPartItem.Rows(RN).Cells(7).Value = DBReader("Qty")
                    dgPartItem.Rows(RN).Cells(8).Value = DBReader("PTL")
                    dgPartItem.Rows(RN).Cells(9).Value = DBReader("Scan")
                    dgPartItem.Rows(RN).Cells(10).Value = DBReader("Test")
                    dgPartItem.Rows(RN).Cells(11).Value = DBReader("PTLInputAddress")
                    dgPartItem.Rows(RN).Cells(12).Value = DBReader("PTLOutputAddress")

                    ' The audit cells hold "user - date" text, and the click handler copies that
                    ' text straight into the read-only audit boxes.
                    dgPartItem.Rows(RN).Cells(13).Value = DBReader("EnteredBy") & " - " & DBReader("EnteredDate")
                    dgPartItem.Rows(RN).Cells(14).Value = DBReader("EditedBy") & " - " & DBReader("EditedDate")
                End While
                DBReader.Close()
            End If

            ' Columns are resized after all rows are in, so the widths fit the longest value.
            dgPartItem.AutoResizeColumns()

            ' A fresh load means the editor has nothing pending.
            NotSavedPartItem = False
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Yes saves the pending station item, which also clears the editor. No clears it without
    ''' saving. Either way, the next save inserts a new link.
    ''' </summary>
    Private Sub btnNewPartItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPartItem.Click
        Dim ChangesSaved As DialogResult = Windows.Forms.DialogResult.No

        If NotSavedPartItem Then
            ChangesSaved = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If ChangesSaved = Windows.Forms.DialogResult.Yes Then
            SavePartItem()
        ElseIf ChangesSaved = Windows.Forms.DialogResult.No Then ' clear everything
            ClearPartItem()
            NotSavedPartItem = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the PartStationItemLink row whose ID is in txtPartItemID, after a confirmation
    ''' prompt. If no row is loaded, only the editor is cleared. After a delete, the editor is
    ''' cleared and the grid reloaded, so the removed row disappears and no stale ID remains.
    ''' </summary>
    Private Sub btnDeletePartItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePartItem.Click
        Dim ans As DialogResult
        Dim Command As New SqlCommand
        Dim RN As Long

        ans = MessageBox.Show("Are you sure you want to permanently delete the selected Item? This cannot be undone.", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Command = New SqlCommand
        RN = 0

        If ans = Windows.Forms.DialogResult.Yes Then
            If txtPartItemID.Text <> "" Then
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Command.Connection = MDI.DBConn
                    OpenDBConnection()

                    If RN > 0 Then
                        MessageBox.Show("This Item cannot be deleted because it is used by one or more Orders.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        ' The delete is by link ID only, so it removes one item from one station
                        ' of this part and leaves the Items row in place.
                        Command.CommandText = "DELETE FROM PartStationItemLink WHERE ID=@ID"
                        Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtPartItemID.Text

                        Command.ExecuteNonQuery()
                        ClearPartItem()
                        LoadPartItemGrid()
                    End If
                    Cursor.Current = Cursors.Default
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                Finally
                    CloseDBConnection()
                End Try
            Else
                ClearPartItem()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus returns to cmbStation after the save, ready for the next station or item.
    ''' </summary>
    Private Sub btnSavePartItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePartItem.Click
        SavePartItem()
        cmbStation.Focus()
    End Sub

    Public Sub SavePartItem()
        Dim Command As New SqlCommand
        Dim SQLStr As String

        If cmbStation.SelectedIndex >= 0 And cmbItem.SelectedIndex >= 0 And txtID.Text <> "" And txtQty.Text <> "" Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Command.Connection = MDI.DBConn
                OpenDBConnection()

                If txtPartItemID.Text <> "" Then ' edit old
                    SQLStr = "UPDATE PartStationItemLink SET ItemID=@ItemID,Qty=@Qty,PTL=@PTL,Scan=@Scan,Test=@Test,PTLInputAddress=@PTLInputAddress,PTLOutputAddress=@PTLOutputAddress,EditedDate=GETDATE(),EditedBy=@EditedBy WHERE ID=@ID"
                    Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtPartItemID.Text
                    Command.CommandText = SQLStr
                Else
                    SQLStr = "INSERT INTO PartStationItemLink (PartID,StationID,ItemID,Qty,PTL,Scan,Test,PTLInputAddress,PTLOutputAddress,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES(@PartID,@StationID,@ItemID,@Qty,@PTL,@Scan,@Test,@PTLInputAddress,@PTLOutputAddress,GETDATE(),@EditedBy,GETDATE(),@EditedBy);SELECT scope_identity();"
                    Command.CommandText = SQLStr
                End If
                Command.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = txtID.Text
                ' IIf evaluates both arms, so the cast runs even when DBNull would be chosen.
                ' Because a station must be selected to get here, the ID string is normally used.
                Command.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = IIf(CType(cmbStation.SelectedItem, ListItem).ID.ToString <> "", CType(cmbStation.SelectedItem, ListItem).ID.ToString, DBNull.Value)
                Command.Parameters.Add(New SqlParameter("@ItemID", SqlDbType.BigInt)).Value = IIf(CType(cmbItem.SelectedItem, ListItem).ID.ToString <> "", CType(cmbItem.SelectedItem, ListItem).ID.ToString, DBNull.Value)
                ' Qty is stored as a Float taken from GetValue(txtQty.Text). The check above only
                ' makes sure the text is not empty.
                Command.Parameters.Add(New SqlParameter("@Qty", SqlDbType.Float)).Value = GetValue(txtQty.Text)
                Command.Parameters.Add(New SqlParameter("@PTL", SqlDbType.Bit)).Value = chkPTL.Checked
                Command.Parameters.Add(New SqlParameter("@Scan", SqlDbType.Bit)).Value = chkScan.Checked
                Command.Parameters.Add(New SqlParameter("@Test", SqlDbType.Bit)).Value = chkTest.Checked
                Command.Parameters.Add(New SqlParameter("@PTLInputAddress", SqlDbType.VarChar)).Value = txtPTLInputAddress.Text
                Command.Parameters.Add(New SqlParameter("@PTLOutputAddress", SqlDbType.VarChar)).Value = txtPTLOutputAddress.Text
                ' The same user value fills EnteredBy and EditedBy on insert, and only EditedBy on
                ' update.
                Command.Parameters.Add(New SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER

                If txtPartItemID.Text <> "" Then ' edit old
                    Command.ExecuteNonQuery()
                Else
                    txtPartItemID.Text = Command.ExecuteScalar()
                End If

                ' The grid is reloaded first, then the editor is cleared. This leaves
                ' txtPartItemID empty, so the next entry starts as a fresh insert.
                LoadPartItemGrid()
                ClearPartItem()
                NotSavedPartItem = False
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
            End Try
        Else
            MessageBox.Show("You must Select a Station, Item, Qty, and the Part must be saved before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Upserts the PartStationLink row for the current part and selected station. It uses the ID
    ''' that LoadStationInfo placed in txtPartStationLinkID. After an insert the new ID stays in
    ''' that box, because nothing here clears it, so clicking Save again updates the same row
    ''' instead of adding a second one.
    ''' </summary>
    Public Sub SaveStationTorque()
        Dim Command As New SqlCommand
        Dim SQLStr As String

        If cmbStation.SelectedIndex >= 0 And txtID.Text <> "" Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Command.Connection = MDI.DBConn
                OpenDBConnection()

                If txtPartStationLinkID.Text <> "" Then ' edit old
                    ' The UPDATE also rewrites PartID and StationID from the current selections.
                    ' The row therefore ends up tied to whichever part and station are shown when
                    ' Save is clicked.
                    SQLStr = "UPDATE PartStationLink SET PartID=@PartID,StationID=@StationID,TorqueRequired=@TorqueRequired,TorqueJobOutput1=@TorqueJobOutput1,TorqueJobOutput2=@TorqueJobOutput2,TorqueJobOutput3=@TorqueJobOutput3,EditedDate=GETDATE(),EditedBy=@EditedBy WHERE ID=@ID"
                    Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtPartStationLinkID.Text
                    Command.CommandText = SQLStr
                Else
                    SQLStr = "INSERT INTO PartStationLink (PartID,StationID,TorqueRequired,TorqueJobOutput1,TorqueJobOutput2,TorqueJobOutput3,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES(@PartID,@StationID,@TorqueRequired,@TorqueJobOutput1,@TorqueJobOutput2,@TorqueJobOutput3,GETDATE(),@EditedBy,GETDATE(),@EditedBy);SELECT scope_identity();"
                    Command.CommandText = SQLStr
                End If
                Command.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = txtID.Text
                Command.Parameters.Add(New SqlParameter("@StationID", SqlDbType.BigInt)).Value = IIf(CType(cmbStation.SelectedItem, ListItem).ID.ToString <> "", CType(cmbStation.SelectedItem, ListItem).ID.ToString, DBNull.Value)
                Command.Parameters.Add(New SqlParameter("@TorqueRequired", SqlDbType.Bit)).Value = chkRequiresTorque.Checked
                Command.Parameters.Add(New SqlParameter("@TorqueJobOutput1", SqlDbType.VarChar)).Value = txtTorqueJobOutput1.Text
                Command.Parameters.Add(New SqlParameter("@TorqueJobOutput2", SqlDbType.VarChar)).Value = txtTorqueJobOutput2.Text
                Command.Parameters.Add(New SqlParameter("@TorqueJobOutput3", SqlDbType.VarChar)).Value = txtTorqueJobOutput3.Text
                Command.Parameters.Add(New SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER

                If txtPartStationLinkID.Text <> "" Then ' edit old
                    Command.ExecuteNonQuery()
                Else
                    ' scope_identity() from the INSERT batch becomes the new link ID, for example
                    ' "17". Later saves for this station then take the UPDATE branch.
                    txtPartStationLinkID.Text = Command.ExecuteScalar()
                End If

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
            End Try
        Else
            MessageBox.Show("You must Select a Station and the Part must be saved before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the station-item editor. If the editor is dirty, Yes saves
    ''' instead, and the clicked row is not loaded, because SavePartItem clears the editor. No
    ''' copies the row's cells. Cancel does nothing.
    ''' </summary>
    Private Sub dgPartItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPartItem.CellClick
        Dim RN As Long
        Dim CS As DialogResult = Windows.Forms.DialogResult.No
        If NotSavedPartItem Then ' ask if the user wants to save what they've been working on
            CS = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If CS = Windows.Forms.DialogResult.Yes Then
            SavePartItem() ' call save and have it reloaded
        ElseIf CS = Windows.Forms.DialogResult.No Then ' load selected Item
            RN = e.RowIndex

            ' A header click gives row index -1, so nothing is copied. The flag below is still
            ' reset.
            If RN >= 0 Then
                txtPartItemID.Text = dgPartItem.Rows(RN).Cells(0).Value
                ' LoadItemInCombo receives cmbItem and the Items.ID from column 1, rather than the
                ' row's display text.
                LoadItemInCombo(cmbItem, dgPartItem.Rows(RN).Cells(1).Value, True)
                txtQty.Text = dgPartItem.Rows(RN).Cells(7).Value
                ' The PTL, Scan and Test cells hold the bit columns' values, which convert
                ' straight to the check boxes.
                chkPTL.Checked = dgPartItem.Rows(RN).Cells(8).Value
                chkScan.Checked = dgPartItem.Rows(RN).Cells(9).Value
                chkTest.Checked = dgPartItem.Rows(RN).Cells(10).Value
                txtPTLInputAddress.Text = dgPartItem.Rows(RN).Cells(11).Value
                txtPTLOutputAddress.Text = dgPartItem.Rows(RN).Cells(12).Value
                txtPartItemEnteredBy.Text = dgPartItem.Rows(RN).Cells(13).Value
                txtPartItemEditedBy.Text = dgPartItem.Rows(RN).Cells(14).Value
            End If
            NotSavedPartItem = False
        End If
    End Sub

    ''' <summary>
    ''' Runs ClearForm on every selection change, then loads the part only when an entry with a
    ''' non-empty ID is selected. Deselecting, as btnNew does, leaves the form blank.
    ''' </summary>
    Private Sub cmbPart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPart.SelectedIndexChanged
        ClearForm()
        If cmbPart.SelectedIndex >= 0 Then
            If CType(cmbPart.SelectedItem, ListItem).ID.ToString <> "" Then LoadPart(CType(cmbPart.SelectedItem, ListItem).ID.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the five-column alert grid for the current part. Alerts are sorted by ExpireDate
    ''' descending, then by ID, so alerts sharing an expiry date list lowest ID first; for example,
    ''' IDs 5 and 7 show as 5 then 7. With no saved part the method does nothing, and ClearForm has
    ''' already emptied the grid.
    ''' </summary>
    Public Sub LoadAlertGrid()
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader
        Dim SQLStr As String
        Dim RN As Long

        Try
            If txtID.Text <> "" Then
                Cursor.Current = Cursors.WaitCursor
                Command.Connection = MDI.DBConn
                OpenDBConnection()

                ' The rows are cleared inside the txtID check, so an unsaved part leaves the grid
                ' exactly as ClearForm left it.
                dgAlert.Rows.Clear()

                dgAlert.ColumnCount = 5
                dgAlert.AllowUserToDeleteRows = False
                dgAlert.AllowUserToOrderColumns = False
                dgAlert.AllowUserToAddRows = False
                dgAlert.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                ' dgAlert_CellClick reads columns by index: 0 is the alert ID, 1 the expiry date,
                ' 2 the text, and 3 and 4 the audit strings.
                dgAlert.Columns(0).HeaderText = "Alert ID"
                dgAlert.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                dgAlert.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgAlert.Columns(0).ReadOnly = True
                dgAlert.Columns(0).Frozen = True

                dgAlert.Columns(1).HeaderText = "Expire Date"
                dgAlert.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                dgAlert.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgAlert.Columns(1).ReadOnly = True
                dgAlert.Columns(1).Frozen = True

                dgAlert.Columns(2).HeaderText = "Alert"
                dgAlert.Columns(2).SortMode = DataGridViewColumnSortMode.Automatic
                dgAlert.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgAlert.Columns(2).ReadOnly = True

                dgAlert.Columns(3).HeaderText = "Entered"
                dgAlert.Columns(3).SortMode = DataGridViewColumnSortMode.Automatic
                dgAlert.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgAlert.Columns(3).ReadOnly = True

                dgAlert.Columns(4).HeaderText = "Edited"
                dgAlert.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                dgAlert.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgAlert.Columns(4).ReadOnly = True

                dgAlert.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                dgAlert.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                dgAlert.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                SQLStr = "SELECT * FROM PartAlerts WHERE PartID=@PartID ORDER BY ExpireDate DESC,ID"
                Command.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = txtID.Text
                Command.CommandText = SQLStr
                DBReader = Command.ExecuteReader()

                While DBReader.Read()
                    RN = dgAlert.Rows.Add()

                    dgAlert.Rows(RN).Cells(0).Value = DBReader("ID")
                    ' The expiry cell holds the column's own value, not formatted text, so
                    ' dgAlert_CellClick can assign it back to the date picker.
                    dgAlert.Rows(RN).Cells(1).Value = DBReader("ExpireDate")
                    dgAlert.Rows(RN).Cells(2).Value = DBReader("Alert")
                    dgAlert.Rows(RN).Cells(3).Value = DBReader("EnteredBy") & " - " & DBReader("EnteredDate")
                    dgAlert.Rows(RN).Cells(4).Value = DBReader("EditedBy") & " - " & DBReader("EditedDate")
                End While
                DBReader.Close()

                dgAlert.AutoResizeColumns()

                ' The flag is reset only when a load actually ran, that is, when the part has an
                ' ID.
                NotSavedAlert = False
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Yes saves the pending alert, which also clears the editor. No just clears it. Either way,
    ''' the next SaveAlert inserts.
    ''' </summary>
    Private Sub btnNewAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewAlert.Click
        Dim ChangesSaved As DialogResult = Windows.Forms.DialogResult.No

        If NotSavedAlert Then
            ChangesSaved = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If ChangesSaved = Windows.Forms.DialogResult.Yes Then
            SaveAlert()
        ElseIf ChangesSaved = Windows.Forms.DialogResult.No Then ' clear everything
            ClearAlert()
            NotSavedAlert = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the PartAlerts row whose ID is in txtAlertID, after a confirmation prompt. If no
    ''' alert is loaded, only the editor is cleared. After a delete, the editor is cleared and the
    ''' grid reloaded.
    ''' </summary>
    Private Sub btnDeleteAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAlert.Click
        Dim ans As DialogResult
        Dim Command As New SqlCommand
        Dim RN As Long

        ans = MessageBox.Show("Are you sure you want to permanently delete the selected Item? This cannot be undone.", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Command = New SqlCommand
        RN = 0

        If ans = Windows.Forms.DialogResult.Yes Then
            If txtAlertID.Text <> "" Then
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Command.Connection = MDI.DBConn
                    OpenDBConnection()

                    If RN > 0 Then
                        MessageBox.Show("This Item cannot be deleted because it is used by one or more Orders.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        Command.CommandText = "DELETE FROM PartAlerts WHERE ID=@ID"
                        Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtAlertID.Text

                        Command.ExecuteNonQuery()
                        ClearAlert()
                        LoadAlertGrid()
                    End If
                    Cursor.Current = Cursors.Default
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                Finally
                    CloseDBConnection()
                End Try
            Else
                ClearAlert()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus goes back to the expiry picker, ready for the next alert.
    ''' </summary>
    Private Sub btnSaveAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAlert.Click
        SaveAlert()
        dtAlertExpire.Focus()
    End Sub

    Public Sub SaveAlert()
        Dim Command As New SqlCommand
        Dim SQLStr As String

        If txtAlert.Text <> "" And txtID.Text <> "" Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Command.Connection = MDI.DBConn
                OpenDBConnection()

                If txtAlertID.Text <> "" Then ' edit old
                    SQLStr = "UPDATE PartAlerts SET ExpireDate=@ExpireDate,Alert=@Alert,EditedDate=GETDATE(),EditedBy=@EditedBy WHERE ID=@ID"
                    Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtAlertID.Text
                    Command.CommandText = SQLStr
                Else
                    SQLStr = "INSERT INTO PartAlerts (PartID,ExpireDate,Alert,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES(@PartID,@ExpireDate,@Alert,GETDATE(),@EditedBy,GETDATE(),@EditedBy);SELECT scope_identity();"
                    Command.CommandText = SQLStr
                End If
                Command.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = txtID.Text
                ' The picker's full DateTime value is stored as ExpireDate. A value set by
                ' ClearAlert is midnight of the day.
                Command.Parameters.Add(New SqlParameter("@ExpireDate", SqlDbType.DateTime)).Value = dtAlertExpire.Value
                Command.Parameters.Add(New SqlParameter("@Alert", SqlDbType.VarChar)).Value = txtAlert.Text
                Command.Parameters.Add(New SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER

                If txtAlertID.Text <> "" Then ' edit old
                    Command.ExecuteNonQuery()
                Else
                    ' The new ID from scope_identity() is written into txtAlertID, but ClearAlert
                    ' empties it again a few steps later.
                    txtAlertID.Text = Command.ExecuteScalar()
                End If

                LoadAlertGrid()
                ClearAlert()
                NotSavedAlert = False
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
            End Try
        Else
            MessageBox.Show("You must enter an Alert and the Part must be saved before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked alert into the editor. If the editor is dirty, Yes saves and the clicked
    ''' row is not loaded. No copies columns 0 to 4. Cancel leaves everything as it is. A header
    ''' click gives row -1 and copies nothing.
    ''' </summary>
    Private Sub dgAlert_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAlert.CellClick
        Dim RN As Long
        Dim CS As DialogResult = Windows.Forms.DialogResult.No
        If NotSavedAlert Then ' ask if the user wants to save what they've been working on
            CS = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If CS = Windows.Forms.DialogResult.Yes Then
            SaveAlert() ' call save and have it reloaded
        ElseIf CS = Windows.Forms.DialogResult.No Then ' load selected Item
            RN = e.RowIndex

            If RN >= 0 Then
                txtAlertID.Text = dgAlert.Rows(RN).Cells(0).Value
                ' The cell holds the ExpireDate value read by LoadAlertGrid, and that value is
                ' assigned back to the picker.
                dtAlertExpire.Value = dgAlert.Rows(RN).Cells(1).Value
                txtAlert.Text = dgAlert.Rows(RN).Cells(2).Value
                txtEnteredByAlert.Text = dgAlert.Rows(RN).Cells(3).Value
                txtEditedByAlert.Text = dgAlert.Rows(RN).Cells(4).Value
            End If
            NotSavedAlert = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the seven-column test-instruction grid for the current part. Rows are ordered by
    ''' Workstation, then OrderBy, then instruction name, so within one workstation an OrderBy of 1
    ''' comes before 2. Column 3 is hidden and carries TestInstructions.ID, so the click handler can
    ''' reselect the instruction while the grid shows only its name.
    ''' </summary>
    Public Sub LoadTIGrid()
        Dim Command As New SqlCommand
        Dim DBReader As SqlDataReader
        Dim SQLStr As String
        Dim RN As Long

        Try
            If txtID.Text <> "" Then
                Cursor.Current = Cursors.WaitCursor
                Command.Connection = MDI.DBConn
                OpenDBConnection()

                dgTestInstruction.Rows.Clear()

                dgTestInstruction.ColumnCount = 7
                dgTestInstruction.AllowUserToDeleteRows = False
                dgTestInstruction.AllowUserToOrderColumns = False
                dgTestInstruction.AllowUserToAddRows = False
                dgTestInstruction.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                dgTestInstruction.Columns(0).HeaderText = "ID"
                dgTestInstruction.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                dgTestInstruction.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgTestInstruction.Columns(0).ReadOnly = True
                dgTestInstruction.Columns(0).Frozen = True

                dgTestInstruction.Columns(1).HeaderText = "Workstation"
                dgTestInstruction.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                dgTestInstruction.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgTestInstruction.Columns(1).ReadOnly = True

                dgTestInstruction.Columns(2).HeaderText = "Test Instruction"
                dgTestInstruction.Columns(2).SortMode = DataGridViewColumnSortMode.Automatic
                dgTestInstruction.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgTestInstruction.Columns(2).ReadOnly = True

                dgTestInstruction.Columns(3).HeaderText = "Test Instruction ID"
                dgTestInstruction.Columns(3).SortMode = DataGridViewColumnSortMode.Automatic
                dgTestInstruction.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgTestInstruction.Columns(3).ReadOnly = True
                ' The hidden ID column is still filled and read by dgTestInstruction_CellClick, so
                ' it must keep index 3.
                dgTestInstruction.Columns(3).Visible = False

                dgTestInstruction.Columns(4).HeaderText = "Order By"
                dgTestInstruction.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                dgTestInstruction.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgTestInstruction.Columns(4).ReadOnly = True

                dgTestInstruction.Columns(5).HeaderText = "Entered"
                dgTestInstruction.Columns(5).SortMode = DataGridViewColumnSortMode.Automatic
                dgTestInstruction.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgTestInstruction.Columns(5).ReadOnly = True

                dgTestInstruction.Columns(6).HeaderText = "Edited"
                dgTestInstruction.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic
                dgTestInstruction.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                dgTestInstruction.Columns(6).ReadOnly = True

                dgTestInstruction.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                dgTestInstruction.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                dgTestInstruction.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' With a LEFT JOIN, a link whose instruction no longer exists still appears, with
                ' a NULL name and ID. Workstation is text stored on the link itself, not a join to
                ' Stations.
                SQLStr = "SELECT PartTestInstructionLink.ID,TestInstructions.ID AS TestInstructionID,TestInstructions.Name AS TestInstructionName,PartTestInstructionLink.Workstation,PartTestInstructionLink.OrderBy,PartTestInstructionLink.EnteredBy,PartTestInstructionLink.EnteredDate,PartTestInstructionLink.EditedBy,PartTestInstructionLink.EditedDate " & _
                         "FROM PartTestInstructionLink LEFT JOIN TestInstructions ON PartTestInstructionLink.TestInstructionID=TestInstructions.ID " & _
                         "WHERE PartTestInstructionLink.PartID=@PartID " & _
                         "ORDER BY PartTestInstructionLink.Workstation, PartTestInstructionLink.OrderBy,TestInstructions.Name"
                Command.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = txtID.Text
                Command.CommandText = SQLStr
                DBReader = Command.ExecuteReader()

                While DBReader.Read()
                    RN = dgTestInstruction.Rows.Add()
                    dgTestInstruction.Rows(RN).Cells(0).Value = DBReader("ID")
                    dgTestInstruction.Rows(RN).Cells(1).Value = DBReader("Workstation")
                    dgTestInstruction.Rows(RN).Cells(2).Value = DBReader("TestInstructionName")
                    dgTestInstruction.Rows(RN).Cells(3).Value = DBReader("TestInstructionID")
                    dgTestInstruction.Rows(RN).Cells(4).Value = DBReader("OrderBy")
                    dgTestInstruction.Rows(RN).Cells(5).Value = DBReader("EnteredBy") & " - " & DBReader("EnteredDate")
                    dgTestInstruction.Rows(RN).Cells(6).Value = DBReader("EditedBy") & " - " & DBReader("EditedDate")
                End While
                DBReader.Close()

                dgTestInstruction.AutoResizeColumns()

                ' The flag is reset only when a load ran, that is, when the part has an ID.
                NotSavedTI = False
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Yes saves the pending test instruction, which also clears the editor. No clears it without
    ''' saving. Either way, the next SaveTI inserts.
    ''' </summary>
    Private Sub btnNewTestInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTestInstruction.Click
        Dim ChangesSaved As DialogResult = Windows.Forms.DialogResult.No

        If NotSavedTI Then
            ChangesSaved = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If ChangesSaved = Windows.Forms.DialogResult.Yes Then
            SaveTI()
        ElseIf ChangesSaved = Windows.Forms.DialogResult.No Then ' clear everything
            ClearTestInstructions()
            NotSavedTI = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the PartTestInstructionLink row whose ID is in txtTestInstructionID, after a
    ''' confirmation prompt. If no row is loaded, only the editor is cleared. After a delete, the
    ''' editor is cleared and the grid reloaded.
    ''' </summary>
    Private Sub btnDeleteTestInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTestInstruction.Click
        Dim ans As DialogResult
        Dim Command As New SqlCommand
        Dim RN As Long

        ans = MessageBox.Show("Are you sure you want to permanently delete the selected Item? This cannot be undone.", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Command = New SqlCommand
        RN = 0

        If ans = Windows.Forms.DialogResult.Yes Then
            If txtTestInstructionID.Text <> "" Then
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Command.Connection = MDI.DBConn
                    OpenDBConnection()

                    If RN > 0 Then
                        MessageBox.Show("This Item cannot be deleted because it is used by one or more Orders.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        ' Only the link is removed. The TestInstructions row stays available to
                        ' other parts.
                        Command.CommandText = "DELETE FROM PartTestInstructionLink WHERE ID=@ID"
                        Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtTestInstructionID.Text

                        Command.ExecuteNonQuery()
                        ClearTestInstructions()
                        LoadTIGrid()
                    End If
                    Cursor.Current = Cursors.Default
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                Finally
                    CloseDBConnection()
                End Try
            Else
                ClearTestInstructions()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus returns to the instruction combo, ready for the next entry.
    ''' </summary>
    Private Sub btnSaveTestInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTestInstruction.Click
        SaveTI()
        cmbTestInstructions.Focus()
    End Sub

    Public Sub SaveTI()
        Dim Command As New SqlCommand
        Dim SQLStr As String

        If cmbTestInstructions.SelectedIndex >= 0 And cmbTestInstructionStation.SelectedIndex >= 0 And txtTestInstructionOrder.Text <> "" And txtID.Text <> "" Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Command.Connection = MDI.DBConn
                OpenDBConnection()

                If txtTestInstructionID.Text <> "" Then ' edit old
                    SQLStr = "UPDATE PartTestInstructionLink SET TestInstructionID=@TestInstructionID,WorkStation=@WorkStation,OrderBy=@OrderBy,EditedDate=GETDATE(),EditedBy=@EditedBy WHERE ID=@ID"
                    Command.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtTestInstructionID.Text
                    Command.CommandText = SQLStr
                Else
                    SQLStr = "INSERT INTO PartTestInstructionLink (PartID,TestInstructionID,WorkStation,OrderBy,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES(@PartID,@TestInstructionID,@WorkStation,@OrderBy,GETDATE(),@EditedBy,GETDATE(),@EditedBy);SELECT scope_identity();"
                    Command.CommandText = SQLStr
                End If
                Command.Parameters.Add(New SqlParameter("@PartID", SqlDbType.BigInt)).Value = txtID.Text
                Command.Parameters.Add(New SqlParameter("@TestInstructionID", SqlDbType.BigInt)).Value = CType(cmbTestInstructions.SelectedItem, ListItem).ID.ToString
                ' The workstation is stored as the combo's display text, not as a Stations.ID. The
                ' link therefore holds the station's name as it read when saved, and the click
                ' handler restores it by text.
                Command.Parameters.Add(New SqlParameter("@WorkStation", SqlDbType.VarChar)).Value = cmbTestInstructionStation.Text
                ' OrderBy is converted through GetValue into a BigInt. Together with Workstation,
                ' it sets the grid order in LoadTIGrid.
                Command.Parameters.Add(New SqlParameter("@OrderBy", SqlDbType.BigInt)).Value = GetValue(txtTestInstructionOrder.Text)
                Command.Parameters.Add(New SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER

                If txtTestInstructionID.Text <> "" Then ' edit old
                    Command.ExecuteNonQuery()
                Else
                    txtTestInstructionID.Text = Command.ExecuteScalar()
                End If

                LoadTIGrid()
                ClearTestInstructions()
                NotSavedTI = False
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
            End Try
        Else
            MessageBox.Show("You must enter a Test Instruction, Workstation, Order, and the Part must be saved before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked link into the test-instruction editor. If the editor is dirty, Yes saves
    ''' and the clicked row is not loaded. No copies the cells, and Cancel does nothing. A header
    ''' click gives row -1 and copies nothing.
    ''' </summary>
    Private Sub dgTestInstruction_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTestInstruction.CellClick
        Dim RN As Long
        Dim CS As DialogResult = Windows.Forms.DialogResult.No
        If NotSavedTI Then ' ask if the user wants to save what they've been working on
            CS = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If CS = Windows.Forms.DialogResult.Yes Then
            SaveTI() ' call save and have it reloaded
        ElseIf CS = Windows.Forms.DialogResult.No Then ' load selected Item
            RN = e.RowIndex

            If RN >= 0 Then
                txtTestInstructionID.Text = dgTestInstruction.Rows(RN).Cells(0).Value
                ' The workstation is restored by setting the combo's Text, because the link stores
                ' the name rather than an ID.
                cmbTestInstructionStation.Text = dgTestInstruction.Rows(RN).Cells(1).Value
                ' The instruction is reselected from hidden column 3, the TestInstructions.ID, not
                ' from the name shown in column 2.
                LoadItemInCombo(cmbTestInstructions, dgTestInstruction.Rows(RN).Cells(3).Value, True)
                txtTestInstructionOrder.Text = dgTestInstruction.Rows(RN).Cells(4).Value
                txtEnteredByTestInstruction.Text = dgTestInstruction.Rows(RN).Cells(5).Value
                txtEditedByTestInstruction.Text = dgTestInstruction.Rows(RN).Cells(6).Value
            End If
            NotSavedTI = False
        End If
    End Sub

    ''' <summary>
    ''' Runs only when a station is chosen and the part is saved. ClearStation must run before
    ''' LoadStationInfo, so a station with no PartStationLink row shows blank torque fields and an
    ''' empty link ID, and the next save inserts. ClearPartItem runs before the grid reload, so the
    ''' previous station's link ID cannot carry over into an update.
    ''' </summary>
    Private Sub cmbStation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStation.SelectedIndexChanged
        If cmbStation.SelectedIndex >= 0 And txtID.Text <> "" Then
            ClearStation()
            LoadStationInfo()
            ClearPartItem()
            LoadPartItemGrid()
        End If
    End Sub

    ''' <summary>
    ''' SaveStationTorque neither reloads nor clears anything afterward, so the torque fields keep
    ''' showing the values just saved.
    ''' </summary>
    Private Sub btnSaveStationTorque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveStationTorque.Click
        SaveStationTorque()
    End Sub
End Class
