' Provides a form for browsing, creating and editing rows of the Stations table over the shared
' connection MDI.DBConn, which each database method opens and then closes in its Finally block. On
' load, LoadStations fills cmbItem with the stations. Choosing one clears the form and calls
' LoadStation to fill the text boxes from that row. SaveStation writes the boxes back as an INSERT
' or an UPDATE, then refills the combo. The NotSaved flag decides whether closing or exiting first
' asks to save.
Imports System.Data.SqlClient
Public Class StationEntryEdit
    Inherits System.Windows.Forms.Form

    Dim NotSaved As Boolean = False
    Dim NotSavedLabel As Boolean = False
    Dim NotSavedAlert As Boolean = False
    Dim NotSavedTI As Boolean = False

    ''' <summary>
    ''' Rebuilds cmbItem from the Stations table, with one ListItem per row holding the ID and Name,
    ''' sorted by name.
    ''' </summary>
    Private Sub LoadStations()
        Dim comm As New SqlCommand
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The items are cleared first so that a reload after a save does not append a second
            ' copy of every station.
            cmbItem.Items.Clear()
            comm.Connection = MDI.DBConn
            OpenDBConnection()
            comm.CommandText = "SELECT ID,Name FROM Stations ORDER BY Name"
            Dim reader As SqlDataReader = comm.ExecuteReader()
            Do While reader.Read()
                cmbItem.Items.Add(New ListItem(reader("ID"), reader("Name")))
            Loop
            reader.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            ' Runs after both success and error, so the shared connection is not left open after a
            ' failed read.
            CloseDBConnection()
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The default is No, so with no pending changes the prompt is skipped and the form is
        ' disposed at once. Choosing Cancel in the prompt matches neither branch and leaves the
        ' form open.
        Dim result As DialogResult = DialogResult.No
        If NotSaved = True Then result = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        If result = Windows.Forms.DialogResult.Yes Then
            SaveStation()
        ElseIf result = Windows.Forms.DialogResult.No Then
            Me.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Blanks every text box, including txtID. With txtID blank, the next SaveStation takes the
    ''' INSERT path.
    ''' </summary>
    Private Sub ClearForm()

        txtID.Text = ""
        txtName.Text = ""
        txtFileSuffix.Text = ""
        txtAlarmOutputAddress.Text = ""
        txtCartReleaseOutputAddress.Text = ""
        txtCartClearInputAddress.Text = ""
        txtTorqueJobAddressOutput1.Text = ""
        txtTorqueJobAddressOutput2.Text = ""
        txtTorqueJobAddressOutput3.Text = ""
        txtTorqueJobStartOutputAddress.Text = ""
        txtTorqueJobPassInputAddress.Text = ""
        txtEnteredBy.Text = ""
        txtEditedBy.Text = ""
        NotSaved = False
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveStation()
    End Sub

    ''' <summary>
    ''' Saves the form to Stations: an empty txtID means a new row (INSERT), otherwise the row with
    ''' that ID is updated. ReloadStation controls whether the combo is refilled afterwards.
    ''' </summary>
    Public Sub SaveStation(Optional ByVal ReloadStation = True)
        Dim comm As New SqlCommand
        If txtName.Text <> "" Then
            Dim stmt As String
            Try
                Cursor.Current = Cursors.WaitCursor
                comm.Connection = MDI.DBConn
                OpenDBConnection()
                ' A filled txtID means the row already exists and only that row is updated.
                ' EditedDate is set on the server with GETDATE().
                If txtID.Text <> "" Then
                    stmt = "UPDATE Stations SET Name=@Name,AlarmOutputAddress=@AlarmOutputAddress,CartReleaseOutputAddress=@CartReleaseOutputAddress,CartClearInputAddress=@CartClearInputAddress,TorqueJobOutputAddress1=@TorqueJobOutputAddress1,TorqueJobOutputAddress2=@TorqueJobOutputAddress2,TorqueJobOutputAddress3=@TorqueJobOutputAddress3,TorqueJobStartOutputAddress=@TorqueJobStartOutputAddress,TorqueJobPassInputAddress=@TorqueJobPassInputAddress,FileSuffix=@FileSuffix,EditedDate=GETDATE(),EditedBy=@EditedBy WHERE ID=@ID"
                    ' The ID text is sent as a BigInt parameter, so text that is not numeric fails
                    ' when the command runs and is reported by the Catch.
                    comm.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = txtID.Text
                    comm.CommandText = stmt
                Else 'INSERT INTO TABLE
                    ' EnteredBy and EditedBy both take @EditedBy, the current user, and both dates
                    ' come from GETDATE(). The trailing SELECT scope_identity() returns the new
                    ' row's ID in the same batch.
                    stmt = "INSERT INTO Stations (Name,AlarmOutputAddress,CartReleaseOutputAddress,CartClearInputAddress,TorqueJobOutputAddress1,TorqueJobOutputAddress2,TorqueJobOutputAddress3,TorqueJobStartOutputAddress,TorqueJobPassInputAddress,FileSuffix,EnteredDate,EnteredBy,EditedDate,EditedBy) VALUES(@Name,@AlarmOutputAddress,@CartReleaseOutputAddress,@CartClearInputAddress,@TorqueJobOutputAddress1,@TorqueJobOutputAddress2,@TorqueJobOutputAddress3,@TorqueJobStartOutputAddress,@TorqueJobPassInputAddress,@FileSuffix,GETDATE(),@EditedBy,GETDATE(),@EditedBy);SELECT scope_identity();"
                    comm.CommandText = stmt
                End If
                ' These parameters are shared by both statements. Each text box maps to the column
                ' of the same meaning, so renaming a column means changing both SQL strings and
                ' these lines.
                comm.Parameters.Add(New SqlParameter("@Name", SqlDbType.VarChar)).Value = txtName.Text
                comm.Parameters.Add(New SqlParameter("@AlarmOutputAddress", SqlDbType.VarChar)).Value = txtAlarmOutputAddress.Text
                comm.Parameters.Add(New SqlParameter("@CartReleaseOutputAddress", SqlDbType.VarChar)).Value = txtCartReleaseOutputAddress.Text
                comm.Parameters.Add(New SqlParameter("@CartClearInputAddress", SqlDbType.VarChar)).Value = txtCartClearInputAddress.Text
                comm.Parameters.Add(New SqlParameter("@TorqueJobOutputAddress1", SqlDbType.VarChar)).Value = txtTorqueJobAddressOutput1.Text
                comm.Parameters.Add(New SqlParameter("@TorqueJobOutputAddress2", SqlDbType.VarChar)).Value = txtTorqueJobAddressOutput2.Text
                comm.Parameters.Add(New SqlParameter("@TorqueJobOutputAddress3", SqlDbType.VarChar)).Value = txtTorqueJobAddressOutput3.Text
                comm.Parameters.Add(New SqlParameter("@TorqueJobStartOutputAddress", SqlDbType.VarChar)).Value = txtTorqueJobStartOutputAddress.Text
                comm.Parameters.Add(New SqlParameter("@TorqueJobPassInputAddress", SqlDbType.VarChar)).Value = txtTorqueJobPassInputAddress.Text
                comm.Parameters.Add(New SqlParameter("@FileSuffix", SqlDbType.VarChar)).Value = txtFileSuffix.Text
                comm.Parameters.Add(New SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER
                If txtID.Text <> "" Then
                    comm.ExecuteNonQuery()
                Else
                    ' Putting the returned identity into txtID makes a second save of the same
                    ' form update this row instead of inserting a duplicate.
                    txtID.Text = comm.ExecuteScalar
                End If
                NotSaved = False
                NotSavedLabel = False
                ' SaveStation(False) saves without refilling the combo or moving focus. The
                ' default of True reloads the list and passes the saved ID to LoadItemInCombo.
                If ReloadStation Then
                    LoadStations()
                    LoadItemInCombo(cmbItem, txtID.Text, True)
                    txtName.Focus()
                End If
                NotSaved = False
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
            End Try
        Else
            ' Reached when txtName is empty, in which case no statement is run.
            MessageBox.Show("This Item Number is already used. Item SAP Numbers must be unique.", "Duplicate Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Calls LoadItemInCombo with the given ID, then reads that station's row into the text boxes.
    ''' If no row matches, the boxes keep their current contents. When reached through a combo
    ''' selection, those contents are blank.
    ''' </summary>
    Public Sub LoadStation(ByVal ID As String)
        Dim comm As New SqlCommand
        Try
            Cursor.Current = Cursors.WaitCursor
            comm.Connection = MDI.DBConn
            OpenDBConnection()
            LoadItemInCombo(cmbItem, ID, True)

            comm.CommandText = "SELECT * FROM Stations WHERE ID=@ID"
            comm.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = ID
            Dim reader As SqlDataReader = comm.ExecuteReader()
            If reader.Read() Then
                txtID.Text = reader("ID")
                txtName.Text = reader("Name")
                txtAlarmOutputAddress.Text = reader("AlarmOutputAddress")
                txtCartReleaseOutputAddress.Text = reader("CartReleaseOutputAddress")
                txtCartClearInputAddress.Text = reader("CartClearInputAddress")
                txtTorqueJobAddressOutput1.Text = reader("TorqueJobOutputAddress1")
                txtTorqueJobAddressOutput2.Text = reader("TorqueJobOutputAddress2")
                txtTorqueJobAddressOutput3.Text = reader("TorqueJobOutputAddress3")
                txtTorqueJobStartOutputAddress.Text = reader("TorqueJobStartOutputAddress")
                txtTorqueJobPassInputAddress.Text = reader("TorqueJobPassInputAddress")
                txtFileSuffix.Text = reader("FileSuffix")
                ' The audit boxes show the user and the date together, for example a user and a
                ' timestamp joined by " - ".
                txtEnteredBy.Text = reader("EnteredBy") & " - " & reader("EnteredDate")
                txtEditedBy.Text = reader("EditedBy") & " - " & reader("EditedDate")
            End If
            reader.Close()
            Cursor.Current = Cursors.Default
            ' The freshly loaded values count as saved, so closing right after a load does not
            ' prompt.
            NotSaved = False
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' If the user answers Yes, the close is cancelled and the station is saved, so the form stays
    ''' open after the save. If the user answers No, or nothing is pending, the close goes ahead.
    ''' Cancel keeps the form open.
    ''' </summary>
    Private Sub StationEntryEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult = DialogResult.No
        If NotSaved = True Then result = MsgBox("You have not saved your changes, would you like to save them now?", MsgBoxStyle.YesNoCancel, "Item Not Saved")
        If result = Windows.Forms.DialogResult.Yes Then
            e.Cancel = True
            SaveStation()
        ElseIf result = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub StationEntryEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form at the top-left corner before the station list is loaded.
        Me.Left = 0
        Me.Top = 0
        LoadStations()
        cmbItem.Focus()
    End Sub

    Private Sub cmbItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItem.SelectedIndexChanged
        ' The form is cleared before any load. This keeps a selection that has no row from showing
        ' the previous station's values.
        ClearForm()
        If cmbItem.SelectedIndex >= 0 Then
            ' A station is loaded only when the selected item has a non-empty ID string.
            If CType(cmbItem.SelectedItem, ListItem).ID.ToString <> "" Then LoadStation(CType(cmbItem.SelectedItem, ListItem).ID.ToString)
        End If
    End Sub

End Class
