Imports System.Threading

''' <summary>
''' Runs the program on one UI thread, as it runs for real: MDI is the main form (its Load reads
''' CompanySetup and shows Login), and every form is the program's own default instance, which
''' lives on that thread. Modal message boxes and dialogs are answered from a timer.
''' </summary>
Friend Module Ui

    Private uiThread As Thread
    Private ReadOnly ready As New ManualResetEventSlim(False)

    Friend LoginShownAtStart As Boolean

    ''' <summary>Texts of the message boxes answered during the last Run.</summary>
    Friend Messages As New List(Of String)

    Friend ReadOnly Property Forms As Global.TelviTix.My.MyProject.MyForms
        Get
            Return Global.TelviTix.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The MDI window. Default instances belong to the thread that made them, so Forms is
    ''' read only on the UI thread, inside Run or Get.</summary>
    Friend Mdi As Global.TelviTix.MDI

    Friend Sub EnsureStarted()
        If uiThread IsNot Nothing Then Return
        ' Mono reads application settings from the runner's config, not the test assembly's.
        Global.TelviTix.My.MySettings.Default("DBConnection") = Db.ConnectionString
        uiThread = New Thread(Sub()
                                  Mdi = Forms.MDI
                                  AddHandler Mdi.Shown, Sub()
                                                                  LoginShownAtStart = Forms.Login.Visible
                                                                  ready.Set()
                                                              End Sub
                                  Application.Run(Mdi)
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        If Not ready.Wait(60000) Then Throw New TimeoutException("MDI did not open")
    End Sub

    ''' <summary>
    ''' Runs action on the UI thread. Each modal window it opens is handed in turn to the next of
    ''' answers: a DialogResult closes a message box with that result (its text is kept in
    ''' Messages); an Action(Of Form) fills in and closes a dialog. Boxes beyond the answers get OK.
    ''' </summary>
    Friend Sub Run(ByVal action As Action, ByVal ParamArray answers() As Object)
        EnsureStarted()
        Dim failure As Exception = Nothing
        Mdi.Invoke(Sub()
                       Messages = New List(Of String)
                       Dim pending As New Queue(Of Object)(answers)
                       Dim answered As New Dictionary(Of Form, Date)
                       Dim timer As New System.Windows.Forms.Timer With {.Interval = 150}
                       AddHandler timer.Tick, Sub()
                                                  For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                                      If Not f.Modal OrElse Not f.Visible Then Continue For
                                                      If answered.ContainsKey(f) Then
                                                          ' A window its answer did not close is cancelled, so no test hangs.
                                                          If Now > answered(f).AddSeconds(10) Then
                                                              Messages.Add("unanswered: " & f.Text)
                                                              f.DialogResult = DialogResult.Cancel
                                                              answered(f) = Now.AddYears(1)
                                                          End If
                                                          Continue For
                                                      End If
                                                      answered(f) = Now
                                                      Dim answer As Object = If(pending.Count > 0, pending.Dequeue(), DialogResult.OK)
                                                      If TypeOf answer Is DialogResult Then
                                                          Messages.Add(MessageText(f))
                                                          f.DialogResult = answer
                                                      Else
                                                          ' Run after this tick, so a box the answer opens is answered too.
                                                          f.BeginInvoke(answer, f)
                                                      End If
                                                  Next
                                              End Sub
                       timer.Start()
                       Try
                           action()
                       Catch ex As Exception
                           failure = ex
                       Finally
                           timer.Dispose()
                       End Try
                   End Sub)
        If failure IsNot Nothing Then Throw New Exception("failed on the UI thread", failure)
    End Sub

    Friend Function [Get](Of T)(ByVal f As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = f())
        Return result
    End Function

    ''' <summary>Lets the UI thread run (timers, UDP replies) until condition holds.</summary>
    Friend Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If [Get](condition) Then Return True
            Thread.Sleep(100)
        Loop While Now < until
        Return False
    End Function

    ' A message box's text: Mono draws it from a private field; a plain form gives its labels.
    Private Function MessageText(ByVal f As Form) As String
        Dim field = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        If field IsNot Nothing Then Return CStr(field.GetValue(f))
        Return String.Join(" ", f.Controls.OfType(Of Label).Select(Function(l) l.Text))
    End Function

    ''' <summary>Presses Enter in a scan box, as a barcode scanner does.</summary>
    Friend Sub Scan(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        Dim raise = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        raise.Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>Clicks a menu item or button through its own handlers.</summary>
    Friend Sub Click(ByVal item As Object)
        If TypeOf item Is ToolStripItem Then CType(item, ToolStripItem).PerformClick() Else CType(item, Button).PerformClick()
    End Sub

End Module

Friend Module Session

    ''' <summary>Logs in through the Login form, shown again if an earlier login closed it.</summary>
    Friend Sub LoginAs(ByVal user As String, ByVal password As String, ParamArray answers() As Object)
        Run(Sub()
                Dim login = Forms.Login
                If Not login.Visible Then
                    login.MdiParent = Mdi
                    login.Show()
                End If
                login.txtUserName.Text = user
                login.txtPassword.Text = password
                login.btnLogin.PerformClick()
            End Sub, answers)
    End Sub

End Module
