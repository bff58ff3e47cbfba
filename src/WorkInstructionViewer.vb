''' <summary>
''' Shows a workstation's work instructions and relays scans and supervisor commands to a server
''' that owns the station's state. Timer3 polls the server with GET STATUS over ClientCommunication.
''' onDataReceived runs each reply on the UI thread, updates the status label, input enablement and
''' focus, and clears the waiting flag so the next poll can go out. When the reported part number
''' changes, LoadDoc shows the part's work instruction beside a merged PDF of its test instructions,
''' and LoadAlert flashes any unexpired alerts. Each query opens MDI.DBConn and closes it again in a
''' Finally block.
''' </summary>
Public Class WorkInstructionViewer
    ''' <summary>
    ''' Holds the combined alert text for the current part and is reset at the start of each
    ''' LoadAlert.
    ''' </summary>
    Private Alert As String = ""
    ''' <summary>
    ''' Matches the signature of onDataReceived so that a reply received off the UI thread can be
    ''' passed back to it through Me.Invoke.
    ''' </summary>
    Public Delegate Sub SetTextCallback(ByVal data() As Byte)
    ''' <summary>
    ''' Set when a GET STATUS request is sent and cleared by onDataReceived after any reply; while
    ''' it is set, Timer3 sends no new request.
    ''' </summary>
    Private WaitingResponseFromServer As Boolean = False
    Private communication As New ClientCommunication
    ''' <summary>
    ''' Counts the Timer3 ticks skipped while a reply is pending. Once it passes 10 (the twelfth
    ''' tick after the send), an error is logged and the poll is sent again anyway.
    ''' </summary>
    Private WaitingResponseCounter As Int16 = 0

    ''' <summary>
    ''' DocName is a file name inside WorkInstructionFolder. PartName selects the test instructions
    ''' and also names the merged temp file.
    ''' </summary>
    Private Sub LoadDoc(ByVal DocName As String, ByVal PartName As String)
        Dim SupportedFormats As String() = {"pdf", "jpg", "jpeg", "gif", "png"}
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim FileList As New List(Of String)
        FileList.Clear()

        ' Each browser is blanked and waited on until loading completes, so the previous part's
        ' document is gone even if the new load is skipped. DoEvents keeps the form responsive
        ' during the 100 ms polling loop.
        wbDoc1.Hide()
        wbDoc1.Navigate("about:blank")
        While wbDoc1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        wbDoc1.Show()

        wbDoc2.Hide()
        wbDoc2.Navigate("about:blank")
        While wbDoc2.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        wbDoc2.Show()

        ' Compares the last three characters exactly, e.g. "12345_A.pdf" gives "pdf", which
        ' matches, while "PDF" does not. An empty PartName leaves both panes blank.
        If SupportedFormats.Contains(Microsoft.VisualBasic.Right(DocName, 3)) And PartName <> "" Then

            ' The folder setting is concatenated directly to the name, so it must end with a path
            ' separator; the same holds for TestInstructionFolder.
            wbDoc1.Navigate(My.Settings.WorkInstructionFolder & DocName)
            wbDoc1.Visible = True

            Try
                ' A file left by an earlier load goes first, so only this load's merge is shown.
                System.IO.File.Delete(System.IO.Path.GetTempPath & PartName & "_" & My.Settings.WorkStation & ".pdf")
                Cursor.Current = Cursors.WaitCursor
                cmd.Connection = MDI.DBConn

                OpenDBConnection()
                ' The WHERE condition on the link table keeps only instructions linked for this
                ' workstation. The ORDER BY clause sets the page order of the merged PDF.
                cmd.CommandText = "SELECT FileName FROM Parts LEFT JOIN PartTestInstructionLink ON Parts.ID=PartTestInstructionLink.PartID LEFT JOIN TestInstructions ON PartTestInstructionLink.TestInstructionID=TestInstructions.ID WHERE Parts.SAPNumber=@PartName AND PartTestInstructionLink.WorkStation=@Workstation ORDER BY PartTestInstructionLink.OrderBy,TestInstructions.Name"
                cmd.Parameters.Add(New SqlClient.SqlParameter("@PartName", SqlDbType.VarChar)).Value = PartName
                cmd.Parameters.Add(New SqlClient.SqlParameter("@Workstation", SqlDbType.VarChar)).Value = My.Settings.WorkStation
                dr = cmd.ExecuteReader
                While dr.Read
                    FileList.Add(My.Settings.TestInstructionFolder & dr("FileName"))
                End While
                dr.Close()
                ' With no matching rows no merge runs, no temp file exists, and the right pane is
                ' hidden below.
                If FileList.Count > 0 Then
                    PDFMerge.MergePdfFiles(FileList, System.IO.Path.GetTempPath & PartName & "_" & My.Settings.WorkStation & ".pdf")
                End If

                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Any failure is shown with its full text, and the layout step below still runs.
                MessageBox.Show(ex.ToString)
            Finally
                CloseDBConnection()
            End Try

            ' The file exists only when this load's merge wrote it.
            If System.IO.File.Exists(System.IO.Path.GetTempPath & PartName & "_" & My.Settings.WorkStation & ".pdf") Then
                wbDoc2.Navigate(System.IO.Path.GetTempPath & PartName & "_" & My.Settings.WorkStation & ".pdf")
                wbDoc2.Visible = True
                ' Example: on a 1000 px form, wbDoc1 gets 500 px and wbDoc2 gets 490 px starting
                ' at x=500, which leaves a 10 px margin.
                wbDoc1.Width = Me.Width * 0.5
                wbDoc2.Width = Me.Width * 0.49
                wbDoc2.Left = Me.Width * 0.5
            Else
                wbDoc2.Visible = False
                ' With no merged file, the work instruction alone takes 99% of the width, e.g. 990
                ' px on a 1000 px form.
                wbDoc1.Width = Me.Width * 0.99
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Enter, a PART SCAN is sent when a part is entered and the badge is either disabled or
    ''' filled. Otherwise focus moves to the badge box so the operator can complete it. The current
    ''' item text is sent too but is not cleared.
    ''' </summary>
    Private Sub txtScanPart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanPart.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtScanPart.Text <> "" And ((Not txtScanBadge.Enabled) Or (txtScanBadge.Enabled And txtScanBadge.Text <> "")) Then
                Dim Action As New ActionObject("PART SCAN", MDI.CLIENTLISTENINGPORT, My.Settings.WorkStationID, txtScanPart.Text, txtScanBadge.Text, txtScanItem.Text)
                communication.SendData(System.Text.Encoding.ASCII.GetBytes(Action.ToString))
                txtScanPart.Text = ""
                txtScanBadge.Text = ""
            Else
                txtScanBadge.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same rule as the part box, so a scan is sent whichever box gets Enter last. When
    ''' incomplete, focus returns to the part box.
    ''' </summary>
    Private Sub txtScanBadge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanBadge.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtScanPart.Text <> "" And ((Not txtScanBadge.Enabled) Or (txtScanBadge.Enabled And txtScanBadge.Text <> "")) Then
                Dim Action As New ActionObject("PART SCAN", MDI.CLIENTLISTENINGPORT, My.Settings.WorkStationID, txtScanPart.Text, txtScanBadge.Text, txtScanItem.Text)
                communication.SendData(System.Text.Encoding.ASCII.GetBytes(Action.ToString))
                txtScanPart.Text = ""
                txtScanBadge.Text = ""
            Else
                txtScanPart.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends an ITEM SCAN on Enter without checking any box, so even an empty item goes out with
    ''' the current part and badge text. Only the item box is cleared.
    ''' </summary>
    Private Sub txtScanItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScanItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim Action As New ActionObject("ITEM SCAN", MDI.CLIENTLISTENINGPORT, My.Settings.WorkStationID, txtScanPart.Text, txtScanBadge.Text, txtScanItem.Text)
            communication.SendData(System.Text.Encoding.ASCII.GetBytes(Action.ToString))
            txtScanItem.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Closes the channel opened in Load.
    ''' </summary>
    Private Sub WorkInstructionViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        communication.Close()
    End Sub

    ''' <summary>
    ''' The badge box starts from the MDI setting, but later status replies override its enabled
    ''' state. The receive handler is registered before Open, so replies that arrive right after
    ''' opening are not missed. Polling starts last.
    ''' </summary>
    Private Sub WorkInstructionViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MDI.REQUIREOPERATORBADGEWI Then
            txtScanBadge.Enabled = True
        Else
            txtScanBadge.Enabled = False
        End If
        communication.OnDataReceived(AddressOf onDataReceived)
        communication.Open(MDI.SERVERLISTENINGIPAddress, MDI.SERVERLISTENINGPORT, MDI.CLIENTLISTENINGPORT)
        Timer3.Interval = MDI.CLIENTSCANINTERVAL
        Timer3.Enabled = True
    End Sub

    ''' <summary>
    ''' Joins every unexpired alert for the part into one label text, separated by ten spaces, and
    ''' makes it blink through Timer2.
    ''' </summary>
    Private Sub LoadAlert(ByVal Part As String)
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Try
            Cursor.Current = Cursors.WaitCursor
            cmd.Connection = MDI.DBConn

            OpenDBConnection()
            Alert = ""
            ' Comparing against today's date cast to DATE keeps an alert visible through its whole
            ' expiry day.
            cmd.CommandText = "SELECT Alert FROM Parts LEFT JOIN PartAlerts ON Parts.ID=PartAlerts.PartID WHERE Parts.SAPNumber=@PartName AND PartAlerts.ExpireDate>=CAST(GEtDATE() AS DATE) ORDER BY PartAlerts.ExpireDate"
            cmd.Parameters.Add(New SqlClient.SqlParameter("@PartName", SqlDbType.VarChar)).Value = Part
            dr = cmd.ExecuteReader
            While dr.Read
                Alert += dr("Alert") & "          "
            End While
            dr.Close()
            If Alert <> "" Then
                pnlAlert.Visible = True
                lblAlert.Visible = True
                lblAlert.Text = Alert
                ' Parenting the label to the panel makes it draw inside the panel.
                lblAlert.Parent = pnlAlert
                ' The label toggles every 700 ms, so one on-off blink takes 1.4 s.
                Timer2.Interval = 700
                Timer2.Enabled = True
            Else
                pnlAlert.Visible = False
                lblAlert.Visible = False
                Timer2.Enabled = False
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' The previous part's alerts are not shown for this one.
            pnlAlert.Visible = False
            lblAlert.Visible = False
            Timer2.Enabled = False
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If lblAlert.Visible Then
            lblAlert.Visible = False
        Else
            lblAlert.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Disabling the timer during the handler stops ticks from stacking up while a send is in
    ''' progress; it is re-enabled at the end.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        ' A request goes out when no reply is pending or the wait count has passed 10. Otherwise
        ' the tick only increments the count.
        If (Not WaitingResponseFromServer) Or (WaitingResponseCounter > 10) Then
            If WaitingResponseCounter > 10 Then
                LogError("COMM ERROR", "Waiting on resonse from server", "Waiting on response from server")
            End If
            WaitingResponseCounter = 0
            Dim Action As New ActionObject("GET STATUS", MDI.CLIENTLISTENINGPORT, My.Settings.WorkStationID, "", "", "")
            WaitingResponseFromServer = True
            communication.SendData(System.Text.Encoding.ASCII.GetBytes(Action.ToString))
        Else
            WaitingResponseCounter += 1
        End If
        Timer3.Enabled = True
    End Sub

    ''' <summary>
    ''' Replies arrive on the communication side. When called off the UI thread, the method
    ''' re-invokes itself synchronously with the same bytes, and that second pass does the work.
    ''' </summary>
    Public Sub onDataReceived(ByVal data() As Byte)
        If lblStatusAS1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf onDataReceived)
            Me.Invoke(d, New Object() {data})
        Else
            Dim Status As New StatusObject(System.Text.Encoding.ASCII.GetString(data))
            ' An empty Status counts as lost contact. All inputs are disabled and the part number
            ' is blanked, so the next good reply reloads documents for whatever part it reports.
            If Status.Status <> "" Then
                lblStatusAS1.Text = Status.Status
                lblStatusAS1.BackColor = Status.BackColor
                lblStatusAS1.ForeColor = Status.ForColor

                ' Documents and alerts are reloaded only when the part number changes; repeated
                ' polls for the same part leave them untouched. The document name is the SAP
                ' number, then the station tag, then ".pdf".
                If txtSAPNumberAS1.Text <> Status.SAPNumber Then
                    LoadDoc(Status.SAPNumber & GetStationTag(My.Settings.WorkStationID) & ".pdf", Status.SAPNumber)
                    LoadAlert(Status.SAPNumber)
                End If
                txtSAPNumberAS1.Text = Status.SAPNumber
                txtScanPart.Enabled = Status.PartScanEnabled
                txtScanBadge.Enabled = Status.BadgeScanEnabled
                txtScanItem.Enabled = Status.ItemScanEnabled
                btnReleaseCarriage.Text = Status.CartStopText
                ' Only "Part", "Badge" and "Item" move focus; any other value leaves focus where
                ' it is.
                If Status.FocusOn = "Part" Then
                    txtScanPart.Focus()
                ElseIf Status.FocusOn = "Badge" Then
                    txtScanBadge.Focus()
                ElseIf Status.FocusOn = "Item" Then
                    txtScanItem.Focus()
                End If
            Else
                lblStatusAS1.Text = "UNABLE TO COMMUNICATE WITH SERVER"
                lblStatusAS1.BackColor = Color.Red
                lblStatusAS1.ForeColor = Color.White
                txtSAPNumberAS1.Text = ""
                txtScanPart.Enabled = False
                txtScanBadge.Enabled = False
                txtScanItem.Enabled = False
            End If
            ' Cleared after every decoded reply, including a failed one, so the next Timer3 tick
            ' sends a fresh poll.
            WaitingResponseFromServer = False
        End If
    End Sub

    ''' <summary>
    ''' FAULT RESET is sent only when the supervisor password dialog returns OK. Part, badge and
    ''' item fields are empty.
    ''' </summary>
    Private Sub btnFaultReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFaultReset.Click
        Dim SupervisorPassword As New SupervisorPassword
        If SupervisorPassword.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Action As New ActionObject("FAULT RESET", MDI.CLIENTLISTENINGPORT, My.Settings.WorkStationID, "", "", "")
            communication.SendData(System.Text.Encoding.ASCII.GetBytes(Action.ToString))
        End If
    End Sub

    ''' <summary>
    ''' The button's caption comes from the server's CartStopText, but the command sent is always
    ''' CART STOP after supervisor approval.
    ''' </summary>
    Private Sub btnReleaseCarriage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReleaseCarriage.Click
        Dim SupervisorPassword As New SupervisorPassword
        If SupervisorPassword.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Action As New ActionObject("CART STOP", MDI.CLIENTLISTENINGPORT, My.Settings.WorkStationID, "", "", "")
            communication.SendData(System.Text.Encoding.ASCII.GetBytes(Action.ToString))
        End If
    End Sub
    ''' <summary>
    ''' ACCEPT PART is sent after supervisor approval and carries no part data; it relies on the
    ''' station ID alone.
    ''' </summary>
    Private Sub btnAcceptPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptPart.Click
        Dim SupervisorPassword As New SupervisorPassword
        If SupervisorPassword.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Action As New ActionObject("ACCEPT PART", MDI.CLIENTLISTENINGPORT, My.Settings.WorkStationID, "", "", "")
            communication.SendData(System.Text.Encoding.ASCII.GetBytes(Action.ToString))
        End If
    End Sub

    ''' <summary>
    ''' REJECT PART uses the same approval gate and empty fields as ACCEPT PART.
    ''' </summary>
    Private Sub btnRejectPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRejectPart.Click
        Dim SupervisorPassword As New SupervisorPassword
        If SupervisorPassword.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Action As New ActionObject("REJECT PART", MDI.CLIENTLISTENINGPORT, My.Settings.WorkStationID, "", "", "")
            communication.SendData(System.Text.Encoding.ASCII.GetBytes(Action.ToString))
        End If
    End Sub

End Class
