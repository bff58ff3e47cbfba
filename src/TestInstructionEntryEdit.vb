' Maintains the TestInstructions table through a form: a combo lists every row, choosing one fills
' the text boxes, and Save inserts or updates depending on whether txtID is empty. Each database
' routine points a fresh command at the shared MDI.DBConn, calls OpenDBConnection, and calls
' CloseDBConnection in its Finally block. txtID is the form's record state, so an empty value
' means the fields describe a new row. Delete is refused while PartTestInstructionLink still
' references the row.
Imports System.Data.SqlClient

Public Class TestInstructionEntryEdit
    ''' <summary>
    ''' Clearing the combo first keeps repeated reloads from duplicating entries; each row becomes a
    ''' ListItem holding ID and Name, sorted by name.
    ''' </summary>
    Private Sub LoadTestInstructions()
        Dim cmd As New SqlClient.SqlCommand
        Dim read As SqlClient.SqlDataReader
        Dim SQL As String

        Try
            cmbItem.Items.Clear()

            cmd.Connection = MDI.DBConn

            OpenDBConnection()

            SQL = "SELECT ID,Name FROM TestInstructions ORDER BY Name"

            cmd.CommandText = SQL

            read = cmd.ExecuteReader()

            While read.Read()
                cmbItem.Items.Add(New ListItem(read("ID"), read("Name")))
            End While
            read.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Emptying txtID is what turns the next save into an insert; setting SelectedIndex to -1
    ''' raises SelectedIndexChanged, which clears again and loads nothing.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ClearForm()
        cmbItem.SelectedIndex = -1
        txtName.Focus()
    End Sub
    Private Sub ClearForm()
        txtID.Text = ""
        txtName.Text = ""
        txtFileName.Text = ""
        txtEntered.Text = ""
        txtEdited.Text = ""
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cmd As New SqlClient.SqlCommand
        Dim SQL As String

        If txtName.Text <> "" And txtFileName.Text <> "" Then
            Try
                cmd.Connection = MDI.DBConn

                OpenDBConnection()

                ' A non-empty txtID means the row already exists, so only Name, FileName and the
                ' edit stamp change; the entry stamp stays untouched.
                If txtID.Text <> "" Then
                    SQL = "UPDATE TestInstructions SET Name=@Name,FileName=@FileName,EditedDate=GETDATE(),EditedBy=@EditedBy WHERE ID=@ID"
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@ID", SqlDbType.BigInt)).Value = txtID.Text
                    cmd.CommandText = SQL
                Else
                    ' The trailing SELECT scope_identity() returns the identity generated by this
                    ' insert, and ExecuteScalar reads it back.
                    SQL = "INSERT INTO TestInstructions (Name,FileName,EnteredDate,EnteredBy,EditedDate,EditedBy) " & _
                                "VALUES(@Name,@FileName,GETDATE(),@EditedBy,GETDATE(),@EditedBy);SELECT scope_identity();"
                    cmd.CommandText = SQL
                End If

                ' These parameters serve both statements, so they are added after the branch; in
                ' the insert, @EditedBy fills EnteredBy as well.
                cmd.Parameters.Add(New SqlClient.SqlParameter("@Name", SqlDbType.VarChar)).Value = txtName.Text
                cmd.Parameters.Add(New SqlClient.SqlParameter("@FileName", SqlDbType.VarChar)).Value = txtFileName.Text
                cmd.Parameters.Add(New SqlClient.SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER

                If txtID.Text <> "" Then
                    cmd.ExecuteNonQuery()
                Else
                    ' Storing the new ID means a second Save click updates this row instead of
                    ' inserting a duplicate.
                    txtID.Text = cmd.ExecuteScalar
                End If

                ' The list is rebuilt so a new or renamed entry appears, and the saved ID is then
                ' handed to LoadItemInCombo with cmbItem.
                LoadTestInstructions()
                LoadItemInCombo(cmbItem, txtID.Text, True)
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
            End Try
        Else
            MessageBox.Show("You must enter a Name and File Name before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' If no row matches the ID, the text boxes keep whatever they held; Entered and Edited show as
    ''' user, " - ", then date.
    ''' </summary>
    Public Sub LoadTestInstruction(ByVal ID As String)
        Dim cmd As New SqlClient.SqlCommand
        Dim read As SqlClient.SqlDataReader
        Dim SQL As String

        Try
            cmd.Connection = MDI.DBConn

            OpenDBConnection()

            SQL = "SELECT * FROM TestInstructions WHERE ID=@ID"
            cmd.CommandText = SQL
            cmd.Parameters.Add(New SqlClient.SqlParameter("@ID", SqlDbType.BigInt)).Value = ID
            read = cmd.ExecuteReader()

            If read.Read() Then
                txtID.Text = read("ID")
                txtName.Text = read("Name")
                txtFileName.Text = read("FileName")
                txtEntered.Text = read("EnteredBy") & " - " & read("EnteredDate")
                txtEdited.Text = read("EditedBy") & " - " & read("EditedDate")
            End If

            read.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim response As DialogResult
        Dim cmd As New SqlClient.SqlCommand
        Dim count As Long
        Dim SQL As String

        response = MessageBox.Show("Are you sure you want to permanently delete the selected Item? This cannot be undone.", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If response = Windows.Forms.DialogResult.Yes Then
            ' With an empty txtID nothing is stored yet, so confirming only clears the form.
            If txtID.Text <> "" Then
                Try
                    cmd.Connection = MDI.DBConn

                    OpenDBConnection()

                    ' The same command and its @ID parameter are reused for the DELETE below; for
                    ' example, a count of 2 blocks deletion, while 0 lets it proceed.
                    SQL = "SELECT ISNULL(COUNT(ID),0) FROM PartTestInstructionLink WHERE TestInstructionID=@ID"
                    cmd.CommandText = SQL
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@ID", SqlDbType.BigInt)).Value = txtID.Text
                    count = cmd.ExecuteScalar

                    If count > 0 Then
                        MessageBox.Show("This Item cannot be deleted because it is used by one or more Parts.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        SQL = "DELETE FROM TestInstructions WHERE ID=@ID"
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()

                        ' Clearing and reloading removes the deleted name from both the fields and
                        ' the combo.
                        ClearForm()
                        LoadTestInstructions()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                Finally
                    CloseDBConnection()
                End Try
            Else
                ClearForm()
            End If
        End If
    End Sub
    Private Sub TestInstructionEntryEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0

        ' The combo is filled once when the form opens; later refreshes happen after save and
        ' delete.
        LoadTestInstructions()
    End Sub
    Private Sub cmbItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItem.SelectedIndexChanged
        ' Clearing first leaves the form empty when the selection is removed.
        ClearForm()

        If cmbItem.SelectedIndex >= 0 Then
            If CType(cmbItem.SelectedItem, ListItem).ID.ToString() <> "" Then
                LoadTestInstruction(CType(cmbItem.SelectedItem, ListItem).ID.ToString())
            End If
        End If
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The file name is blanked before the dialog opens, so cancelling leaves it empty and Save
        ' will then refuse.
        txtFileName.Text = ""
        OpenFileDialog1.Title = "Please Select a File to Import"
        OpenFileDialog1.Filter = "PDF Files (*.pdf)|*.pdf"
        OpenFileDialog1.InitialDirectory = My.Settings.TestInstructionFolder
        OpenFileDialog1.ShowDialog()
    End Sub
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' Only the file name without its folder is kept, so the saved record does not include the
        ' TestInstructionFolder path.
        txtFileName.Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName.ToString)
    End Sub
End Class
