' Edits this workstation's stored settings. On load it fills the station list from the Stations
' table, then copies the saved user settings into the text boxes and restores the saved station by
' its name. Saving writes the fields back, storing both the chosen station's name and its ID, and
' persists them.
Imports System.Data.SqlClient
Public Class WorkstationSetup
    Private Sub LoadStations()
        Dim cmdData = New SqlCommand
        Dim dtrData As SqlDataReader
        Try
            ' Clearing first keeps a repeated load from listing each station twice.
            cmbStation.Items.Clear()
            cmdData.Connection = MDI.DBConn
            OpenDBConnection()
            cmdData.CommandText = "SELECT ID,Name FROM Stations ORDER BY Name"
            dtrData = cmdData.ExecuteReader()
            Do While dtrData.Read()
                ' Each item carries the row's ID with its Name, so Save can read the ID back from
                ' the selection.
                cmbStation.Items.Add(New ListItem(CStr(dtrData.Item("ID")), CStr(dtrData.Item("Name"))))
            Loop
            dtrData.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            ' Runs even when the query fails, so the connection is closed either way; an error is
            ' only shown, leaving the list empty or partly filled.
            CloseDBConnection()
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closes the form without saving any edits.
        Me.Dispose()
    End Sub

    Private Sub WorkstationSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Left = 0
        Me.Top = 0

        ' Stations are loaded before the saved station text is set below, so that text has list
        ' entries to match.
        LoadStations()
        txtWorkstationName.Text = My.Settings.WorkstationName
        txtLabelPrinter.Text = My.Settings.LabelPrinter
        txtWorkInstructionFolder.Text = My.Settings.WorkInstructionFolder
        txtTestInstructionFolder.Text = My.Settings.TestInstructionFolder
        ' A missing or empty saved station leaves the list with no choice made.
        If My.Settings.WorkStation IsNot Nothing Then
            If My.Settings.WorkStation <> "" Then
                cmbStation.Text = My.Settings.WorkStation
            End If
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        My.Settings.WorkstationName = txtWorkstationName.Text
        My.Settings.LabelPrinter = txtLabelPrinter.Text
        My.Settings.WorkInstructionFolder = txtWorkInstructionFolder.Text
        My.Settings.TestInstructionFolder = txtTestInstructionFolder.Text
        My.Settings.WorkStation = cmbStation.Text
        ' With no station chosen the ID is saved empty.
        My.Settings.WorkStationID = If(cmbStation.SelectedItem Is Nothing, "", CType(cmbStation.SelectedItem, ListItem).ID.ToString)
        My.Settings.Save()
    End Sub


End Class
