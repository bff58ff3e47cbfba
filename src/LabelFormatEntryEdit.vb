' Lets a user pick one of three label kinds, load that label's template text from the CompanySetup
' table into a text box, edit it and save it back, or print a test copy with its tokens filled in.
' Picking an item in the combo box loads the text, and the save button writes it to the matching
' column. Both the load and the save point a command at MDI.DBConn and call OpenDBConnection
' before using it, then call CloseDBConnection in Finally.
Imports System.Data.SqlClient

Public Class LabelFormatEntryEdit

    Private Sub LabelFormatEntryEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These three strings must match the text checks in btnSave_Click and
        ' cmbItem_SelectedIndexChanged exactly, so a new label kind needs a branch in both
        ' handlers.
        cmbItem.Items.Add("Build Label")
        cmbItem.Items.Add("Right Side Trim Plate Label")
        cmbItem.Items.Add("Rear End Cover Label")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub ClearForm()
        txtLabelData.Text = ""
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cmd As New SqlCommand
        Dim sql As String

        Try
            cmd.Connection = MDI.DBConn
            Call OpenDBConnection()

            If cmbItem.Text = "Build Label" Then
                ' The UPDATE has no WHERE clause, so it writes to every CompanySetup row; the load
                ' handler reads only the first row.
                sql = "UPDATE CompanySetup SET BuildLabelText=@LabelData"

            ElseIf cmbItem.Text = "Right Side Trim Plate Label" Then
                sql = "UPDATE CompanySetup SET RightSideTrimPlateLabelText=@LabelData"
            ElseIf cmbItem.Text = "Rear End Cover Label" Then
                sql = "UPDATE CompanySetup SET RearEndCoverLabelText=@LabelData"
            Else
                ' Any combo text that matches none of the three labels stops the save here, and
                ' Finally still calls CloseDBConnection.
                MessageBox.Show("Choose a label before saving.", "Required Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            cmd.CommandText = sql
            ' The text goes in as a VarChar parameter, so quotes in the template are stored as
            ' data and not run as SQL.
            cmd.Parameters.Add(New SqlParameter("@LabelData", SqlDbType.VarChar)).Value = txtLabelData.Text

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Call CloseDBConnection()
        End Try
    End Sub

    Private Sub cmbItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItem.SelectedIndexChanged
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try
            cmd.Connection = MDI.DBConn
            Call OpenDBConnection()
            cmd.CommandText = "SELECT * FROM CompanySetup"
            dr = cmd.ExecuteReader

            ' When the table has no rows, the text box keeps its previous contents.
            If dr.Read Then
                If cmbItem.Text = "Build Label" Then
                    txtLabelData.Text = dr("BuildLabelText").ToString
                ElseIf cmbItem.Text = "Right Side Trim Plate Label" Then
                    txtLabelData.Text = dr("RightSideTrimPlateLabelText").ToString
                ElseIf cmbItem.Text = "Rear End Cover Label" Then
                    txtLabelData.Text = dr("RearEndCoverLabelText").ToString
                End If
            End If

            dr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Call CloseDBConnection()
        End Try
    End Sub

    Private Sub btnTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim str As String = txtLabelData.Text

        ' Replace here compares case-sensitively by default, so tokens must be typed in upper
        ' case. Only the date and the current user are real values; the other tokens get fixed
        ' sample text, such as "1 of 10" for #XOFY#.
        str = Replace(str, "#PRINTDATE#", Now.Date)
        str = Replace(str, "#PRINTEDBY#", MDI.CURRENTUSER)
        str = Replace(str, "#SAPNUMBER#", "SAPNUMBER")
        str = Replace(str, "#LESSFINISHPN#", "LESSFINISHPN")
        str = Replace(str, "#FINISHPN#", "FINISHPN")
        str = Replace(str, "#COLORCODE#", "COLORCODE")
        str = Replace(str, "#COLOR#", "COLOR")
        str = Replace(str, "#GMPARTNUMBER#", "GMPARTNUMBER")
        str = Replace(str, "#ITEMNUMBER#", "ITEMNUMBER")
        str = Replace(str, "#ITEMDESC#", "ITEMDESC")
        str = Replace(str, "#SERIALNUMBER#", "0000000000")
        str = Replace(str, "#XOFY#", "1 of 10")

        ' The filled string goes untranslated to the printer named in the LabelPrinter setting.
        RawPrinterHelper.SendStringToPrinter(My.Settings.LabelPrinter, str)

    End Sub
End Class
