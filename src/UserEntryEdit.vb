Imports System.Data.SqlClient

''' <summary>
''' Maintains user records in the [User] table and each user's rows in UserPermissions. It keeps two
''' pairs of lists in lockstep by index: cmbSelectUser holds names and cmbUserID the matching IDs,
''' and lstPermissions holds permission names and lstPermissionsID their IDs. Every database method
''' points its own command at the shared MDI.DBConn, calls OpenDBConnection before running it, and
''' calls CloseDBConnection in its Finally block.
''' </summary>
Public Class UserEntryEdit
    ''' <summary>
    ''' Set by CheckUserName when its query throws. btnSave_Click reads it so that a database error,
    ''' which has already been shown, is not also reported as a duplicate username.
    ''' </summary>
    Private DBError As Boolean = False

    ''' <summary>
    ''' Only a Yes answer goes ahead. No and Cancel leave the form exactly as it is.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim Result As DialogResult = MessageBox.Show _
                        ("Are you sure you want to permanently delete the selected User?", "Delete Confirmation", MessageBoxButtons.YesNoCancel, _
                         MessageBoxIcon.Question)
        If Result = Windows.Forms.DialogResult.Yes Then
            ' An empty lblID means no saved user is loaded, so no DELETE runs, but the form is
            ' still cleared and the user list reloaded.
            If lblID.Text <> "" Then
                Dim sqlcmd As New SqlCommand
                Try
                    sqlcmd.Connection = MDI.DBConn
                    OpenDBConnection()
                    'user table
                    sqlcmd.CommandText = "DELETE FROM [User] WHERE ID=@ID"
                    sqlcmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = lblID.Text
                    sqlcmd.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                Finally
                    CloseDBConnection()
                End Try
            End If
            ' Clearing and reloading after the delete keeps the deleted name out of cmbSelectUser
            ' and empties lblID, so the next save inserts a new row.
            ClearForm()
            LoadUsers()
            txtName.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Places the form at the top-left of its container, then fills the lookup lists. LoadUsers is
    ''' the only loader that is called again later.
    ''' </summary>
    Private Sub UserEntryEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 0
        Me.Top = 0
        LoadUsers()
        LoadStates()
        LoadUserTypes()
        LoadPermissions()
    End Sub

    ''' <summary>
    ''' Adds each row's ID and Name to the two combos in the same order, sorted by Name. Index N in
    ''' cmbSelectUser therefore names the user whose ID is at index N in cmbUserID. Both combos are
    ''' cleared first because this runs again after every save and delete.
    ''' </summary>
    Private Sub LoadUsers()
        Dim sqlcmd As New SqlCommand
        Dim sqlObj As SqlDataReader
        Try
            cmbSelectUser.Items.Clear()
            cmbUserID.Items.Clear()
            sqlcmd.Connection = MDI.DBConn
            OpenDBConnection()
            sqlcmd.CommandText = "SELECT ID,Name FROM [User] ORDER BY Name"
            sqlObj = sqlcmd.ExecuteReader
            While sqlObj.Read
                cmbUserID.Items.Add(sqlObj("ID"))
                cmbSelectUser.Items.Add(sqlObj("Name"))
            End While
            sqlObj.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the state list. It does not clear the list first, since it only runs once, when the
    ''' form loads.
    ''' </summary>
    Private Sub LoadStates()
        Dim sqlcmd As New SqlCommand
        Dim sqlObj As SqlDataReader
        Try
            sqlcmd.Connection = MDI.DBConn
            OpenDBConnection()
            sqlcmd.CommandText = "SELECT * FROM States ORDER BY State"
            sqlObj = sqlcmd.ExecuteReader
            While sqlObj.Read
                cmbState.Items.Add(sqlObj("State"))
            End While
            sqlObj.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the user type list from UserType names. Like LoadStates, it runs only once, at load.
    ''' </summary>
    Private Sub LoadUserTypes()
        Dim sqlcmd As New SqlCommand
        Dim sqlObj As SqlDataReader
        Try
            sqlcmd.Connection = MDI.DBConn
            OpenDBConnection()
            sqlcmd.CommandText = "SELECT * FROM UserType ORDER BY Name"
            sqlObj = sqlcmd.ExecuteReader
            While sqlObj.Read
                cmbType.Items.Add(sqlObj("Name"))
            End While
            sqlObj.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the checked list of permission names and a parallel list of their IDs. btnSave_Click
    ''' and cmbSelectUser_SelectedIndexChanged both rely on item X in one list matching item X in
    ''' the other.
    ''' </summary>
    Private Sub LoadPermissions()
        Dim sqlcmd As New SqlCommand
        Dim sqlObj As SqlDataReader
        Try
            sqlcmd.Connection = MDI.DBConn
            OpenDBConnection()
            sqlcmd.CommandText = "SELECT * FROM Permission ORDER BY Name"
            sqlObj = sqlcmd.ExecuteReader
            While sqlObj.Read
                lstPermissions.Items.Add(sqlObj("Name"))
                lstPermissionsID.Items.Add(sqlObj("ID"))
            End While
            sqlObj.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ClearForm()
        txtName.Focus()
    End Sub

    ''' <summary>
    ''' Emptying lblID is what switches btnSave_Click into insert mode.
    ''' </summary>
    Private Sub ClearForm()
        ' If the index changes, SelectedIndexChanged fires, but its handler does nothing while the
        ' combo text is empty.
        cmbSelectUser.SelectedIndex = -1
        lblID.Text = ""
        txtName.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        cmbState.SelectedIndex = -1
        txtZip.Text = ""
        txtPhone.Text = ""
        txtFax.Text = ""
        txtEmail.Text = ""
        txtUserName.Text = ""
        txtPassword.Text = ""
        cmbType.SelectedIndex = -1
        For X = 0 To lstPermissions.Items.Count - 1
            lstPermissions.SetItemChecked(X, False)
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Name, username, password and type must all be non-empty. The optional address and
        ' contact fields are saved as whatever text they hold, including empty strings.
        If txtName.Text <> "" And txtUserName.Text <> "" And txtPassword.Text <> "" And cmbType.Text <> "" Then
            ' The current ID is passed in so that a user being edited is not counted as a
            ' duplicate of its own username.
            If CheckUserName(txtUserName.Text, lblID.Text) = True Then
                Dim sqlcmd As New SqlCommand
                Try
                    sqlcmd.Connection = MDI.DBConn
                    OpenDBConnection()
                    ' A non-empty lblID means an existing row is being updated. Otherwise a new
                    ' row is inserted along with the EnteredBy and EnteredDate fields.
                    If lblID.Text <> "" Then
                        sqlcmd.CommandText = "UPDATE [User] SET Name=@Name,Address=@Address,City=@City,State=@State,Zip=@Zip,Phone=@Phone,Fax=@Fax,Email=@Email,Type=@Type,UserName=@UserName,Password=@Password,EditedBy=@EditedBy,EditedDate=@EditedDate WHERE ID=@ID"
                        sqlcmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = CLng(lblID.Text)
                    Else
                        ' The batch ends by selecting @@IDENTITY, so the scalar result is the ID
                        ' of the row just inserted.
                        sqlcmd.CommandText = "INSERT INTO [User] (Name,Address,City,State,Zip,Phone,Fax,Email,Type,UserName,Password,EnteredBy,EnteredDate,EditedBy,EditedDate) VALUES (@Name,@Address,@City,@State,@Zip,@Phone,@Fax,@Email,@Type,@UserName,@Password,@EnteredBy,@EnteredDate,@EditedBy,@EditedDate);SELECT NEWID = @@IDENTITY"
                        sqlcmd.Parameters.Add(New SqlParameter("@EnteredBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER
                        sqlcmd.Parameters.Add(New SqlParameter("@EnteredDate", SqlDbType.DateTime)).Value = Now
                    End If
                    sqlcmd.Parameters.Add(New SqlParameter("@Name", SqlDbType.VarChar)).Value = txtName.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@Address", SqlDbType.VarChar)).Value = txtAddress.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@City", SqlDbType.VarChar)).Value = txtCity.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@State", SqlDbType.VarChar)).Value = cmbState.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@Zip", SqlDbType.VarChar)).Value = txtZip.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@Phone", SqlDbType.VarChar)).Value = txtPhone.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@Fax", SqlDbType.VarChar)).Value = txtFax.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@Email", SqlDbType.VarChar)).Value = txtEmail.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@Type", SqlDbType.VarChar)).Value = cmbType.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@Username", SqlDbType.VarChar)).Value = txtUserName.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@Password", SqlDbType.VarChar)).Value = txtPassword.Text
                    sqlcmd.Parameters.Add(New SqlParameter("@EditedBy", SqlDbType.VarChar)).Value = MDI.CURRENTUSER
                    sqlcmd.Parameters.Add(New SqlParameter("@EditedDate", SqlDbType.DateTime)).Value = Now
                    If lblID.Text <> "" Then
                        sqlcmd.ExecuteNonQuery()
                    Else
                        ' Storing the new ID in lblID lets the permission rows below use it, and
                        ' makes any later save of this form an update.
                        lblID.Text = sqlcmd.ExecuteScalar
                    End If
                    'now update the UserPermissions table
                    sqlcmd.CommandText = "DELETE FROM UserPermissions WHERE UserID = @UserID"
                    sqlcmd.Parameters.Add(New SqlParameter("@UserID", SqlDbType.BigInt)).Value = CLng(lblID.Text)
                    ' @PermissionID is added now with a value of 0 so that each insert in the loop
                    ' only has to set its value.
                    sqlcmd.Parameters.Add(New SqlParameter("@PermissionID", SqlDbType.BigInt)).Value = 0
                    'first delete all existing records for the UserID
                    sqlcmd.ExecuteNonQuery()
                    'then insert records based on the values in the Permissions list
                    For X = 0 To lstPermissions.Items.Count - 1
                        If lstPermissions.GetItemChecked(X) = True Then
                            sqlcmd.CommandText = "INSERT INTO UserPermissions VALUES(@UserID,@PermissionID)"
                            sqlcmd.Parameters("@UserID").Value = CLng(lblID.Text)
                            sqlcmd.Parameters("@PermissionID").Value = CLng(lstPermissionsID.Items(X).ToString)
                            sqlcmd.ExecuteNonQuery()
                        End If
                    Next
                    ' Reloads the lists so that a new or renamed user appears. Setting
                    ' cmbUserID.Text selects the matching ID, and copying that index to
                    ' cmbSelectUser raises its handler, which reloads the saved record.
                    LoadUsers()
                    cmbUserID.Text = lblID.Text
                    cmbSelectUser.SelectedIndex = cmbUserID.SelectedIndex
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                Finally
                    CloseDBConnection()
                End Try
            ElseIf Not DBError Then
                MessageBox.Show("This Username is already being used. Usernames must be unique.", "Username Exists", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Name, Type, Username, and Password are required before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no other user row has this username. It returns False both for a duplicate
    ''' and for a failed query, and DBError tells the two cases apart.
    ''' </summary>
    Private Function CheckUserName(ByVal Username As String, ByVal UserID As String) As Boolean
        Dim sqlcmd As New SqlCommand
        Dim NumOfRecords As Integer = 0
        DBError = False
        Try
            sqlcmd.Connection = MDI.DBConn
            OpenDBConnection()
            ' For example, when editing ID 5, a username held only by row 5 counts 0 and passes.
            ' For a new user, any existing row with that username counts 1 and fails.
            If UserID <> "" Then 'we will be excluding the UserID specified in the Where Clause because it belongs to the record to be Updated and not checked for duplicates.
                sqlcmd.CommandText = "SELECT ISNULL(COUNT(ID),0) FROM [User] WHERE ID<>@ID AND UserName=@UserName"
                sqlcmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = CLng(UserID)
                sqlcmd.Parameters.Add(New SqlParameter("@UserName", SqlDbType.VarChar)).Value = Username
            Else
                sqlcmd.CommandText = "SELECT ISNULL(COUNT(ID),0) FROM [User] WHERE UserName=@UserName"
                sqlcmd.Parameters.Add(New SqlParameter("@UserName", SqlDbType.VarChar)).Value = Username
            End If
            NumOfRecords = sqlcmd.ExecuteScalar
            If NumOfRecords = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            DBError = True
            MessageBox.Show(ex.ToString)
            Return False
        Finally
            CloseDBConnection()
        End Try
    End Function

    ''' <summary>
    ''' Runs when a name is chosen, whether by the user or by code. The selected index is used to
    ''' look up the matching ID in cmbUserID.
    ''' </summary>
    Private Sub cmbSelectUser_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSelectUser.SelectedIndexChanged
        If cmbSelectUser.Text <> "" Then
            Dim UserID As Long = cmbUserID.Items(cmbSelectUser.SelectedIndex)
            Dim sqlcmd As New SqlCommand
            Dim sqlObj As SqlDataReader
            Try
                sqlcmd.Connection = MDI.DBConn
                OpenDBConnection()
                sqlcmd.CommandText = "SELECT * FROM [User] WHERE ID=@ID"
                sqlcmd.Parameters.Add(New SqlParameter("@ID", SqlDbType.BigInt)).Value = UserID
                sqlObj = sqlcmd.ExecuteReader
                ' If no row is found, the fields and lblID keep their previous values.
                If sqlObj.Read Then
                    lblID.Text = UserID
                    txtName.Text = sqlObj("Name")
                    txtAddress.Text = sqlObj("Address")
                    txtCity.Text = sqlObj("City")
                    cmbState.Text = sqlObj("State")
                    txtZip.Text = sqlObj("Zip")
                    txtPhone.Text = sqlObj("Phone")
                    txtFax.Text = sqlObj("Fax")
                    txtEmail.Text = sqlObj("Email")
                    cmbType.Text = sqlObj("Type")
                    txtUserName.Text = sqlObj("UserName")
                    txtPassword.Text = sqlObj("Password")
                End If
                sqlObj.Close()
                ' Unchecks every permission first so that ticks from the previously shown user do
                ' not carry over.
                For X = 0 To lstPermissions.Items.Count - 1 'Clear all the permissions checkmarks
                    lstPermissions.SetItemChecked(X, False)
                Next
                ' The @ID parameter from the first query is still on the command and is reused
                ' here.
                sqlcmd.CommandText = "SELECT PermissionID FROM UserPermissions WHERE UserID = @ID ORDER BY PermissionID"
                sqlObj = sqlcmd.ExecuteReader
                While sqlObj.Read
                    For X = 0 To lstPermissions.Items.Count - 1
                        ' For each permission row, this scans the whole ID list and ticks the item
                        ' whose ID matches. The PermissionID column is read as a 64-bit integer.
                        If CLng(lstPermissionsID.Items(X)) = sqlObj.GetInt64(0) Then
                            lstPermissions.SetItemChecked(X, True)
                        Else
                        End If
                    Next
                End While
                sqlObj.Close()
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
            End Try
        End If
    End Sub
End Class
