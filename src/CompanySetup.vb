Imports System.Data.SqlClient

''' <summary>
''' A settings form that reads the first row of the CompanySetup table into its text boxes, check
''' boxes and state combo box, and writes every field back when Save is clicked. Both the load and
''' the save run on the shared MDI.DBConn connection. Each routine opens it with OpenDBConnection
''' and closes it in its Finally block, so no routine leaves it open for the next. States are loaded
''' before the settings row, so the combo list is already filled when the saved state is assigned.
''' After a save succeeds, the operational values are also copied into shared fields on MDI, so the
''' running program uses them straight away.
''' </summary>
Public Class CompanySetup
    ''' <summary>
    ''' Places the form at the top-left corner, fills the state list, then copies one CompanySetup
    ''' row into the controls.
    ''' </summary>
    Private Sub CompanySetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader

        Me.Left = 0
        Me.Top = 0

        ' LoadStates opens and closes the shared connection on its own, so OpenDBConnection below
        ' has to open it again.
        LoadStates()

        Try

            cmd.Connection = MDI.DBConn
            OpenDBConnection()

            ' TOP 1 has no ORDER BY, so the row it returns is not fixed if more than one exists.
            ' If the table is empty, Read returns False and every control keeps its designer
            ' value.
            cmd.CommandText = "SELECT TOP 1 * FROM CompanySetup"
            reader = cmd.ExecuteReader()

            If reader.Read Then

                ' Each reader.Item value is an Object that is converted to String when assigned. A
                ' NULL column would fail that conversion and jump to the Catch, so the fields
                ' after it would stay unfilled.
                txtName.Text = reader.Item("Name")
                txtAddress1.Text = reader.Item("Address1")
                txtAddress2.Text = reader.Item("Address2")
                txtCity.Text = reader.Item("City")
                cmbState.Text = reader.Item("State")
                txtZip.Text = reader.Item("Zip")
                txtPhone.Text = reader.Item("Phone")
                txtFax.Text = reader.Item("Fax")
                txtEmail.Text = reader.Item("Email")
                txtWebsite.Text = reader.Item("Website")

                txtEmailHost.Text = reader.Item("EmailServer")
                txtEmailUser.Text = reader.Item("EmailServerUser")
                txtEmailPassword.Text = reader.Item("EmailServerPassword")

                ' The bit columns come back as Boolean-compatible values, and CBool turns them
                ' into the Checked state.
                chkRequireBadgeScanWI.Checked = CBool(reader.Item("RequireOperatorBadgeWI"))
                txtLabelQty.Text = reader.Item("LabelQty")

                txtSupervisorPassword.Text = reader.Item("SupervisorPassword")

                chkWagoLive.Checked = CBool(reader.Item("WagoLive"))

                txtWagoIP.Text = reader.Item("WagoIP")
                txtWagoPort.Text = reader.Item("WagoPort")
                txtWagoUnitID.Text = reader.Item("WagoUnitID")
                txtWagoScanInterval.Text = reader.Item("WagoScanInterval")
                txtWagoReadLength.Text = reader.Item("WagoReadLength")

                txtServerListeningIP.Text = reader.Item("ServerListeningIP")
                txtServerListeningPort.Text = reader.Item("ServerListeningPort")

                txtClientListeningPort.Text = reader.Item("ClientListeningPort")
                txtClientScanInterval.Text = reader.Item("ClientScanInterval")

                txtFinalStationPassInputAddress.Text = reader.Item("FinalStationPassInputAddress")
                txtFinalStationCartSensorInputAddress.Text = reader.Item("FinalStationCartSensorInputAddress")
                txtFinalStationCartStopOutputAddress.Text = reader.Item("FinalStationCartStopOutputAddress")

            End If

            reader.Close()

        Catch ex As Exception
            ' Any failure shows the full exception text to the user, and the Finally block still
            ' closes the connection.
            MessageBox.Show(ex.ToString())
        Finally
            CloseDBConnection()
        End Try

    End Sub

    ''' <summary>
    ''' Adds each State value to cmbState in alphabetical order. The list is not cleared first, so
    ''' each call appends another full set of entries.
    ''' </summary>
    Private Sub LoadStates()
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader

        Try

            cmd.Connection = MDI.DBConn
            OpenDBConnection()

            cmd.CommandText = "SELECT * FROM States ORDER BY State"
            reader = cmd.ExecuteReader()

            While reader.Read
                cmbState.Items.Add(reader.Item("State"))
            End While

            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        Finally
            CloseDBConnection()
        End Try

    End Sub

    ''' <summary>
    ''' Writes every control value to the database with one parameterized UPDATE, then refreshes the
    ''' matching MDI fields.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cmd As New SqlCommand

        Try

            cmd.Connection = MDI.DBConn
            OpenDBConnection()

            ' The UPDATE has no WHERE clause, so it overwrites every row in CompanySetup. This
            ' matches the load, which treats the table as holding a single settings row.
            cmd.CommandText = "UPDATE CompanySetup SET Name=@Name,Address1=@Address1,Address2=@Address2,City=@City,State=@State,Zip=@Zip,Phone=@Phone,Fax=@Fax,Email=@Email,Website=@Website,EmailServer=@EmailServer,EmailServerUser=@EmailServerUser,EmailServerPassword=@EmailServerPassword,RequireOperatorBadgeWI=@RequireOperatorBadgeWI,LabelQty=@LabelQty,SupervisorPassword=@SupervisorPassword,WagoLive=@WagoLive,WagoIP=@WagoIP,WagoPort=@WagoPort,WagoUnitID=@WagoUnitID,WagoScanInterval=@WagoScanInterval,WagoReadLength=@WagoReadLength,ServerListeningIP=@ServerListeningIP,ServerListeningPort=@ServerListeningPort,ClientListeningPort=@ClientListeningPort,ClientScanInterval=@ClientScanInterval,FinalStationPassInputAddress=@FinalStationPassInputAddress,FinalStationCartSensorInputAddress=@FinalStationCartSensorInputAddress,FinalStationCartStopOutputAddress=@FinalStationCartStopOutputAddress"

            ' Each parameter name must match a placeholder in the command text. Because the values
            ' are bound as parameters, quotes or other SQL characters typed by the user are stored
            ' as plain text.
            cmd.Parameters.Add(New SqlParameter("@Name", SqlDbType.VarChar)).Value = txtName.Text
            cmd.Parameters.Add(New SqlParameter("@Address1", SqlDbType.VarChar)).Value = txtAddress1.Text
            cmd.Parameters.Add(New SqlParameter("@Address2", SqlDbType.VarChar)).Value = txtAddress2.Text
            cmd.Parameters.Add(New SqlParameter("@City", SqlDbType.VarChar)).Value = txtCity.Text
            cmd.Parameters.Add(New SqlParameter("@State", SqlDbType.VarChar)).Value = cmbState.Text
            cmd.Parameters.Add(New SqlParameter("@Zip", SqlDbType.VarChar)).Value = txtZip.Text
            cmd.Parameters.Add(New SqlParameter("@Phone", SqlDbType.VarChar)).Value = txtPhone.Text
            cmd.Parameters.Add(New SqlParameter("@Fax", SqlDbType.VarChar)).Value = txtFax.Text
            cmd.Parameters.Add(New SqlParameter("@Email", SqlDbType.VarChar)).Value = txtEmail.Text
            cmd.Parameters.Add(New SqlParameter("@Website", SqlDbType.VarChar)).Value = txtWebsite.Text
            cmd.Parameters.Add(New SqlParameter("@EmailServer", SqlDbType.VarChar)).Value = txtEmailHost.Text
            cmd.Parameters.Add(New SqlParameter("@EmailServerUser", SqlDbType.VarChar)).Value = txtEmailUser.Text
            cmd.Parameters.Add(New SqlParameter("@EmailServerPassword", SqlDbType.VarChar)).Value = txtEmailPassword.Text
            cmd.Parameters.Add(New SqlParameter("@RequireOperatorBadgeWI", SqlDbType.Bit)).Value = chkRequireBadgeScanWI.Checked
            ' LabelQty is the only value sent as BigInt, and it passes through GetValue. The port,
            ' interval and read-length fields go to the database as VarChar text.
            cmd.Parameters.Add(New SqlParameter("@LabelQty", SqlDbType.BigInt)).Value = GetValue(txtLabelQty.Text)
            cmd.Parameters.Add(New SqlParameter("@SupervisorPassword", SqlDbType.VarChar)).Value = txtSupervisorPassword.Text

            cmd.Parameters.Add(New SqlParameter("@WagoLive", SqlDbType.Bit)).Value = chkWagoLive.Checked

            cmd.Parameters.Add(New SqlParameter("@WagoIP", SqlDbType.VarChar)).Value = txtWagoIP.Text
            cmd.Parameters.Add(New SqlParameter("@WagoPort", SqlDbType.VarChar)).Value = txtWagoPort.Text
            cmd.Parameters.Add(New SqlParameter("@WagoUnitID", SqlDbType.VarChar)).Value = txtWagoUnitID.Text
            cmd.Parameters.Add(New SqlParameter("@WagoScanInterval", SqlDbType.VarChar)).Value = txtWagoScanInterval.Text
            cmd.Parameters.Add(New SqlParameter("@WagoReadLength", SqlDbType.VarChar)).Value = txtWagoReadLength.Text

            cmd.Parameters.Add(New SqlParameter("@ServerListeningIP", SqlDbType.VarChar)).Value = txtServerListeningIP.Text
            cmd.Parameters.Add(New SqlParameter("@ServerListeningPort", SqlDbType.VarChar)).Value = txtServerListeningPort.Text

            cmd.Parameters.Add(New SqlParameter("@ClientListeningPort", SqlDbType.VarChar)).Value = txtClientListeningPort.Text
            cmd.Parameters.Add(New SqlParameter("@ClientScanInterval", SqlDbType.VarChar)).Value = txtClientScanInterval.Text
            cmd.Parameters.Add(New SqlParameter("@FinalStationPassInputAddress", SqlDbType.VarChar)).Value = txtFinalStationPassInputAddress.Text
            cmd.Parameters.Add(New SqlParameter("@FinalStationCartSensorInputAddress", SqlDbType.VarChar)).Value = txtFinalStationCartSensorInputAddress.Text
            cmd.Parameters.Add(New SqlParameter("@FinalStationCartStopOutputAddress", SqlDbType.VarChar)).Value = txtFinalStationCartStopOutputAddress.Text

            ' If this statement throws, control goes straight to the Catch and the MDI fields
            ' below are left unchanged. That keeps the in-memory settings in step with what was
            ' actually saved.
            cmd.ExecuteNonQuery()

            ' Only the operational settings are copied into MDI. The company name, address and
            ' email-server fields change in the database alone.
            MDI.REQUIREOPERATORBADGEWI = chkRequireBadgeScanWI.Checked
            MDI.LABELPRINTQTYTHRESHOLD = GetValue(txtLabelQty.Text)
            MDI.SUPERVISORPASSWORD = txtSupervisorPassword.Text
            MDI.WAGOLIVE = chkWagoLive.Checked
            MDI.WAGOIP = txtWagoIP.Text
            MDI.WAGOPORT = txtWagoPort.Text
            MDI.WAGOUNITID = txtWagoUnitID.Text
            ' The scan interval, read length, ports and label quantity are copied through
            ' GetValue, while the IP, Wago port and unit ID are copied as raw text.
            MDI.WAGOSCANINTERVAL = GetValue(txtWagoScanInterval.Text)
            MDI.WAGOREADLENGTH = GetValue(txtWagoReadLength.Text)
            MDI.SERVERLISTENINGIPAddress = txtServerListeningIP.Text
            MDI.SERVERLISTENINGPORT = GetValue(txtServerListeningPort.Text)
            MDI.CLIENTLISTENINGPORT = GetValue(txtClientListeningPort.Text)
            MDI.CLIENTSCANINTERVAL = GetValue(txtClientScanInterval.Text)


            MDI.FINALSTATIONTESTPASSINPUTADDRESS = txtFinalStationPassInputAddress.Text
            MDI.FINALSTATIONCARTSENSORINPUTADDRESS = txtFinalStationCartSensorInputAddress.Text
            MDI.FINALSTATIONCARTSTOPOUTPUTADDRESS = txtFinalStationCartStopOutputAddress.Text


        Catch ex As Exception
            ' A failed save shows the exception text and leaves the form open with the user's
            ' edits still in place.
            MessageBox.Show(ex.ToString)
        Finally
            ' The shared connection is closed whether or not the UPDATE succeeded.
            CloseDBConnection()
        End Try

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Disposing closes the form without saving, so any edits made since the last Save are
        ' lost.
        Me.Dispose()
    End Sub
End Class
