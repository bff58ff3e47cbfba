' A Windows Forms editor for rows of the Items table. A combo box lists every item by SAP number,
' and choosing one loads that row into the text boxes and check boxes. Save either updates the
' loaded row or inserts a new one, then rebuilds the list. Each database method points its command
' at MDI.DBConn and brackets its work with OpenDBConnection and CloseDBConnection. When NotSaved
' is True, the Exit, New and form-closing handlers show the same Yes/No/Cancel prompt before going
' on.
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class ItemEntryEdit
    ''' <summary>
    ''' When True, Exit, New and closing ask to save first; ClearForm, LoadItem and SaveItem reset
    ''' it to False.
    ''' </summary>
    Private NotSaved As Boolean = False
    Private NotSavedLabel As Boolean = False
    Private NotSavedAlert As Boolean = False
    Private NotSavedTI As Boolean = False

#Region "Functions"
    ''' <summary>
    ''' Fills cmbItem with one ListItem per Items row, ordered by SAPNumber, keyed by ID and showing
    ''' SAPNumber as its text.
    ''' </summary>
    Private Sub LoadItems()
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader
        Dim sSQL As String

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Clearing first keeps a reload after a save from listing each item twice.
            cmbItem.Items.Clear()

            cmd.Connection = MDI.DBConn
            OpenDBConnection()

            sSQL = "SELECT ID,SAPNumber,GMPartNumber,ItemNumber,Description FROM Items ORDER BY SAPNumber"

            cmd.CommandText = sSQL
            reader = cmd.ExecuteReader

            Do While reader.Read
                ' A DBNull SAPNumber makes CStr throw, which jumps to the Catch and leaves the
                ' list only partly filled.
                cmbItem.Items.Add(New ListItem(CStr(reader("ID")), CStr(reader("SAPNumber"))))
            Loop

            reader.Close()

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Result starts as No, so with nothing unsaved the form is disposed at once. Yes saves and
    ''' keeps the form open, while Cancel does nothing.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Dim Result As DialogResult

        Result = Windows.Forms.DialogResult.No

        If NotSaved Then
            Result = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If Result = Windows.Forms.DialogResult.Yes Then
            SaveItem(True)
        Else
            If Result = Windows.Forms.DialogResult.No Then
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same prompt as Exit. On No the form is blanked for a new entry; on Yes it saves
    ''' instead and stays on the current item.
    ''' </summary>
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        Dim Result As DialogResult

        Result = Windows.Forms.DialogResult.No

        If NotSaved Then
            Result = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If Result = Windows.Forms.DialogResult.Yes Then
            SaveItem(True)
        Else
            If Result = Windows.Forms.DialogResult.No Then
                NotSaved = False
                ClearForm()

                ' If an item was selected, this fires cmbItem_SelectedIndexChanged, which clears
                ' again and skips LoadItem because the index is -1.
                cmbItem.SelectedIndex = -1

                txtSAPNumber.Focus()

                NotSaved = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank txtID is what later makes SaveItem choose INSERT rather than UPDATE.
    ''' </summary>
    Private Sub ClearForm()
        txtID.Text = ""
        txtSAPNumber.Text = ""
        txtGMPartNumber.Text = ""
        txtItemNumber.Text = ""
        txtDescription.Text = ""
        txtColorCode.Text = ""
        txtColor.Text = ""
        txtEnteredBy.Text = ""
        txtEditedBy.Text = ""
        chkIsRearEndCover.Checked = False
        chkIsRightSideTrimPlate.Checked = False

        NotSaved = False
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SaveItem(True)
    End Sub

    ''' <summary>
    ''' ReloadItem is an Object read through CBool, so any value CBool accepts works. Saving needs a
    ''' non-blank SAP number and a True result from CheckDuplicateItem; otherwise an error box is
    ''' shown and nothing is written.
    ''' </summary>
    Public Sub SaveItem(Optional ReloadItem As Object = True)
        Dim cmd As New SqlCommand
        Dim sSQL As String

        If txtSAPNumber.Text <> "" Then
            If CheckDuplicateItem(txtID.Text, txtSAPNumber.Text) Then
                Try
                    Cursor.Current = Cursors.WaitCursor

                    cmd.Connection = MDI.DBConn
                    OpenDBConnection()

                    ' A loaded row has an ID in txtID and is updated; an empty txtID means a new
                    ' row is inserted.
                    If txtID.Text <> "" Then
                        sSQL = "UPDATE Items " & _
                        "SET SAPNumber=@SAPNumber," & _
                        "GMPartNumber=@GMPartNumber," & _
                        "ItemNumber=@ItemNumber," & _
                        "Description=@Description," & _
                        "ColorCode=@ColorCode," & _
                        "Color=@Color," & _
                        "EditedDate=GETDATE()," & _
                        "EditedBy=@EditedBy," & _
                        "IsRightSideTrimPlate=@IsRightSideTrimPlate," & _
                        "IsRearEndCover=@IsRearEndCover " & _
                        "WHERE ID=@ID"

                        ' The text is converted to BigInt only when the command runs, so
                        ' non-numeric text raises an error that the Catch shows.
                        cmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtID.Text

                        cmd.CommandText = sSQL
                    Else
                        ' @EditedBy fills both EnteredBy and EditedBy, and GETDATE fills both
                        ' dates. The trailing SELECT scope_identity() returns the new row's ID
                        ' from the same batch.
                        sSQL = "INSERT INTO Items (SAPNumber,GMPartNumber,ItemNumber,Description,ColorCode,Color,EnteredDate,EnteredBy,EditedDate,EditedBy,IsRightSideTrimPlate,IsRearEndCover) " & _
                        "VALUES(@SAPNumber,@GMPartNumber,@ItemNumber,@Description,@ColorCode,@Color,GETDATE(),@EditedBy,GETDATE(),@EditedBy,@IsRightSideTrimPlate,@IsRearEndCover);SELECT scope_identity();"

                        cmd.CommandText = sSQL
                    End If

                    ' These parameters serve both statements, so they are added after the branch;
                    ' names, not order, bind them.
                    cmd.Parameters.Add(New SqlParameter("@SAPNumber", SqlDbType.VarChar)).Value = txtSAPNumber.Text
                    cmd.Parameters.Add(New SqlParameter("@GMPartNumber", SqlDbType.VarChar)).Value = txtGMPartNumber.Text
                    cmd.Parameters.Add(New SqlParameter("@ItemNumber", SqlDbType.VarChar)).Value = txtItemNumber.Text
                    cmd.Parameters.Add(New SqlParameter("@Description", SqlDbType.VarChar)).Value = txtDescription.Text
                    cmd.Parameters.Add(New SqlParameter("@ColorCode", SqlDbType.VarChar)).Value = txtColorCode.Text
                    cmd.Parameters.Add(New SqlParameter("@Color", SqlDbType.VarChar)).Value = txtColor.Text
                    cmd.Parameters.Add(New SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER
                    cmd.Parameters.Add(New SqlParameter("@IsRightSideTrimPlate", SqlDbType.Bit)).Value = chkIsRightSideTrimPlate.Checked
                    cmd.Parameters.Add(New SqlParameter("@IsRearEndCover", SqlDbType.Bit)).Value = chkIsRearEndCover.Checked

                    If txtID.Text <> "" Then
                        cmd.ExecuteNonQuery()
                    Else
                        ' Storing the new ID means a second Save on this form updates this row
                        ' instead of inserting it again.
                        txtID.Text = CStr(cmd.ExecuteScalar)
                    End If

                    NotSaved = False
                    NotSavedLabel = False

                    If CBool(ReloadItem) Then
                        LoadItems()

                        ' Passes the saved ID to LoadItemInCombo along with the freshly rebuilt
                        ' list.
                        LoadItemInCombo(cmbItem, txtID.Text, True)

                        txtSAPNumber.Focus()
                    End If

                    ' Repeated after the reload, since changing the combo selection can run its
                    ' handler and LoadItem before this point.
                    NotSaved = False
                    NotSavedLabel = False

                    Cursor.Current = Cursors.Default
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                Finally
                    CloseDBConnection()
                End Try
            Else
                MessageBox.Show("This Item Number is already used. Item SAP Numbers must be unique.", "Duplicate Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("You must enter a SAP Part Number before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Reads the single row with this ID into the form, showing who entered and edited it next to
    ''' the matching date.
    ''' </summary>
    Public Sub LoadItem(ID As String)
        Dim reader As SqlDataReader
        Dim cmd As New SqlCommand
        Dim sSQL As String

        Try
            Cursor.Current = Cursors.WaitCursor

            cmd.Connection = MDI.DBConn
            OpenDBConnection()

            LoadItemInCombo(cmbItem, ID, True)

            sSQL = "SELECT * FROM Items WHERE ID=@ID"

            cmd.CommandText = sSQL
            cmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = ID
            reader = cmd.ExecuteReader

            ' If no row matches, the fields are left as they were, which is blank when reached
            ' through the combo handler.
            If reader.Read Then
                ' These text columns go through CStr with no DBNull check, so a null value throws
                ' and stops the fill partway.
                txtID.Text = CStr(reader("ID"))
                txtSAPNumber.Text = CStr(reader("SAPNumber"))
                txtGMPartNumber.Text = CStr(reader("GMPartNumber"))
                txtItemNumber.Text = CStr(reader("ItemNumber"))
                txtDescription.Text = CStr(reader("Description"))
                txtColorCode.Text = CStr(reader("ColorCode"))
                txtColor.Text = CStr(reader("Color"))
                txtEnteredBy.Text = reader("EnteredBy") & " - " & reader("EnteredDate")
                txtEditedBy.Text = reader("EditedBy") & " - " & reader("EditedDate")

                ' The two bit columns are checked for DBNull, and a null value shows as unchecked.
                If Not reader("IsRightSideTrimPlate") Is DBNull.Value Then
                    chkIsRightSideTrimPlate.Checked = CBool(reader("IsRightSideTrimPlate"))
                Else
                    chkIsRightSideTrimPlate.Checked = False
                End If

                If Not reader("IsRearEndCover") Is DBNull.Value Then
                    chkIsRearEndCover.Checked = CBool(reader("IsRearEndCover"))
                Else
                    chkIsRearEndCover.Checked = False
                End If
            End If

            reader.Close()

            Cursor.Current = Cursors.Default

            NotSaved = False
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Yes cancels the close and saves, so the user must close again afterwards; Cancel also keeps
    ''' the form open.
    ''' </summary>
    Private Sub ItemEntryEdit_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Result As DialogResult

        Result = Windows.Forms.DialogResult.No

        If NotSaved Then
            Result = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        End If

        If Result = Windows.Forms.DialogResult.Yes Then
            e.Cancel = True
            SaveItem(True)
        Else
            If Result = Windows.Forms.DialogResult.No Then
                ' Leaving e.Cancel untouched lets the close go ahead.
                Exit Sub
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Places the form at the top-left corner and fills the combo before the user picks an item.
    ''' </summary>
    Private Sub ItemEntryEdit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0

        LoadItems()

        cmbItem.Focus()
    End Sub

    ''' <summary>
    ''' Clearing first means a deselection, with index -1, leaves a blank form. LoadItem runs only
    ''' when the selected ListItem has a non-empty ID.
    ''' </summary>
    Private Sub cmbItem_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbItem.SelectedIndexChanged
        ClearForm()

        If cmbItem.SelectedIndex >= 0 Then
            If CType(cmbItem.SelectedItem, ListItem).ID.ToString <> "" Then
                LoadItem(CType(cmbItem.SelectedItem, ListItem).ID.ToString)
            End If
        End If
    End Sub
#End Region

End Class
