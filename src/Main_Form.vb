' Runs from the system tray: at load the form hides itself, shows a tray icon with a balloon tip,
' fills the Hijri date, embeds the web page form, starts the message countdown timer and calls
' SDF, Clock and Dwnld_Json. Menu and button handlers bring the form back through Showform, set
' the header title and image, and embed a child form with Shw_Embd_Form. Quotes_Form is closed
' before it is embedded, and some handlers first set the shared Quotes_Query filter. The timer
' counts down to the shared Shw_Msgdatetime and shows MsgBx_Form once that time passes. Dragging
' relies on MouseDown storing an offset, MouseMove using it and MouseUp ending it.
Partial Public Class Main_Form
    ''' <summary>
    ''' True only between a MouseDown and MouseUp on the header or right panel; MouseMove moves the
    ''' form only while it is set.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    Dim MouseIsDownLoc As New Point
    Dim animator As FormAnimator

    Public Sub New()
        InitializeComponent()
        ' MouseDown and MouseUp are wired with Handles, but MouseMove is added here by hand; all
        ' three are needed for either panel to drag the form.
        AddHandler Header_Pnl.MouseMove, AddressOf Main_Form_MouseMove
        AddHandler Main_Right_Pnl.MouseMove, AddressOf Main_Form_MouseMove
    End Sub

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time ShowInTaskbar makes the window anew: the start work
        ' runs once.
        Static Loaded As Boolean
        If Loaded Then Exit Sub
        Loaded = True

        Call Design_Object(Me, True)

        Me.Header_Title_Lbl.Text = "مساعدة"

        ' The application starts hidden in the tray. The form appears only through the tray menu
        ' or the buttons that call Showform. Showing goes on after Load, so the hiding waits for it.
        Me.ShowInTaskbar = False
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide))
        Me.Visible = False
        NotifyIcon1.Visible = True
        NotifyIcon1.BalloonTipTitle = "هَمَسَات إيمانية"
        NotifyIcon1.BalloonTipText = "بامكانك تشغيل البرنامج بالضغط كليك يمين"
        NotifyIcon1.Text = "هَمَسَات إيمانية"
        ' ShowBalloonTip takes its timeout in milliseconds, and the system applies its own limits
        ' on how long the tip stays.
        NotifyIcon1.ShowBalloonTip(5)

        Header_Title_Lbl.Text = "هَمَسَات إيمانية"
        ' The ar-SA culture's default calendar is Hijri, so the day and month name go on the first
        ' line and the Hijri year on the second.
        Date_Hijri_Lbl.Text = ToHijra(Date.Now, "dd MMMM") & vbNewLine & ToHijra(Date.Now, "yyyy")

        ' Others_Btn_Click loads this same page into Web_Form again.
        Web_Form.Web_WebBrw.Url = New Uri("http://www.apps-portal.example/apps/APPS.html")
        Call Shw_Embd_Form(Web_Form, Me)

        Call SDF()

        Call Clock()

        Shw_Msgs_Tmr.Enabled = True
        Shw_Msgs_Tmr.Start()

        Call Dwnld_Json(True, True)

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

    End Sub

#Region "Form Event Codes"
    ''' <summary>
    ''' CS_NOCLOSE disables the window's close command, so the form closes only through Close_Now;
    ''' Exit_Lbl merely hides it.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            Const CS_NOCLOSE As Int32 = &H200
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' The date is formatted with the ar-SA culture's calendar, so the output is in Hijri terms; a
    ''' Nothing format yields that culture's general date and time pattern.
    ''' </summary>
    Function ToHijra(ByVal gDate As Date, Optional ByVal format As String = Nothing) As String
        Dim Arabic As New System.Globalization.CultureInfo("ar-SA")
        Return gDate.ToString(format, Arabic)
    End Function

    Private Sub Shw_Msgs_Tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Shw_Msgs_Tmr.Tick

        Dim dt = DateTime.Now
        ' Positive while the target time is still ahead. The label uses only the Hours part, so
        ' days are dropped: 1 h 5 min 9 s left shows "01 05:09".
        Time_Difference = Shw_Msgdatetime - dt
        Notify_After_Time_Lbl.Text = Format(Time_Difference.Hours, "00") & " " & Format(Time_Difference.Minutes, "00") & ":" & Format(Time_Difference.Seconds, "00")
        ' Stopping the timer makes the message show once per countdown; Hide before Show brings
        ' MsgBx_Form up again even if it was already open.
        If Time_Difference.TotalSeconds <= 0 Then
            MsgBx_Form.Hide()
            Shw_Msgs_Tmr.Stop()
            Shw_Msgs_Tmr.Enabled = False
            MsgBx_Form.Show()
        End If

    End Sub

    Private Sub Main_Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Removing the icon on close keeps a stale icon from lingering in the tray.
        NotifyIcon1.Visible = False

    End Sub

    Private Sub Exit_Lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Exit_Lbl.Click

        ' Minimizing raises Resize, which shows the tray icon and hides the form.
        Me.WindowState = FormWindowState.Minimized
        Me.ShowInTaskbar = False
        ' Mono puts the new window on screen whatever Visible says: Show lets the next line hide it.
        Me.Show()
        Me.Visible = False

    End Sub

    ''' <summary>
    ''' Example: form at (100,50), cursor pressed at (130,60) gives an offset of (30,10); when the
    ''' cursor reaches (200,90) the form moves to (170,80). TopMost stays on after the drag.
    ''' </summary>
    Private Sub Main_Form_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If MouseIsDown = True Then
            ' Subtracting the grab offset keeps the grabbed point under the cursor.
            Me.Location = Cursor.Position - New Point(MouseIsDownLoc.X, MouseIsDownLoc.Y)
            Me.TopMost = True
        End If
    End Sub

    Private Sub Main_Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Header_Pnl.MouseDown, Main_Right_Pnl.MouseDown
        ' The grab offset is the cursor's distance from the form's corner.
        MouseIsDown = True
        MouseIsDownLoc = New Point(Cursor.Position.X - Me.Location.X, Cursor.Position.Y - Me.Location.Y)
    End Sub

    Private Sub Main_Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Header_Pnl.MouseUp, Main_Right_Pnl.MouseUp
        MouseIsDown = False
    End Sub

    Private Sub NotifyIcon1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDown

        ' Assigned on each click, so the tray menu is always ContextMenuStrip1.
        NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        ' Opens the tray menu on any mouse button, not only right-click, by calling NotifyIcon's
        ' non-public ShowContextMenu method through reflection. Where NotifyIcon has no member by
        ' this name, the menu is shown at the cursor instead.
        Dim mi As Reflection.MethodInfo = GetType(NotifyIcon).GetMethod("ShowContextMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If mi Is Nothing Then
            ContextMenuStrip1.Show(Cursor.Position)
        Else
            mi.Invoke(NotifyIcon1, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Every shown caller passes Me, so the final WindowState line restores the same form that was
    ''' shown. The tray icon is hidden while the form is visible and reappears on the next minimize.
    ''' </summary>
    Private Sub Showform(ByVal Form_Name As Form)
        Form_Name.Show()
        NotifyIcon1.Visible = False
        Form_Name.Visible = True
        Form_Name.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' The single path into the tray, used by both the minimize button and Exit_Lbl; any error is
    ''' shown in a message box instead of being raised.
    ''' </summary>
    Private Sub Main_Form_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Minimized
                NotifyIcon1.Visible = True
                NotifyIcon1.BalloonTipTitle = "هَمَسَات إيمانية"
                NotifyIcon1.BalloonTipText = "بامكانك تشغيل البرنامج بالضغط كليك يمين"
                NotifyIcon1.Text = "هَمَسَات إيمانية"
                NotifyIcon1.ShowBalloonTip(5)
                Me.Hide()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

    Private Sub Show_Now_Lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Show_Now_Lbl.Click, Show_Msg_Now.Click

        ' Setting the target to now makes the next timer tick find no time left and show the
        ' message, provided the timer is still running.
        Shw_Msgdatetime = Now

        ' Pausedatetime comes from Shw_AT_Time, given the new target, 0 and Pause_Time.
        Pausedatetime = Shw_AT_Time(Shw_Msgdatetime, 0, Pause_Time)

    End Sub

    Private Sub Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_Lbl.Click, Support.Click

        Showform(Me)
        Header_Title_Lbl.Text = "مساعدة"
        Header_PicBx.Image = My.Resources.Fav_Menu
        ' Process.Start with a URL opens it in the default browser.
        System.Diagnostics.Process.Start("https://www.facebook.com/example.page")

    End Sub

    Private Sub Radio_PicBx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio_PicBx.Click, Radio.Click

        Showform(Me)
        ' Toggles the player; the stream URL is set again each time it is shown.
        If Radio_WMP.Visible Then
            Radio_WMP.Visible = False
        Else
            Radio_WMP.URL = "http://emanlive.com/p/other/playlist.asx"
            Radio_WMP.Visible = True
        End If

    End Sub

    Private Sub Quotes_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quotes_Btn.Click

        Showform(Me)
        Header_Title_Lbl.Text = "هَمَسَات إيمانية"
        Header_PicBx.Image = My.Resources.Quotes
        ' Closing first makes Shw_Embd_Form rebuild the list. Quotes_Query is left as last set, so
        ' after Fav_Btn_Click it still holds " and Fav = 1".
        Quotes_Form.Close()
        Call Shw_Embd_Form(Quotes_Form, Me)

    End Sub

    Private Sub Authors_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Authors_Btn.Click, Authors_Menu.Click

        Showform(Me)
        Header_Title_Lbl.Text = "الدعاة"
        Header_PicBx.Image = My.Resources.Author
        Call Shw_Embd_Form(Authors_Form, Me)

    End Sub

    Private Sub Fav_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fav_Btn.Click, Fav.Click

        Showform(Me)
        Header_Title_Lbl.Text = "المفضلة"
        Header_PicBx.Image = My.Resources.Fav_Menu
        Quotes_Form.Close()
        ' The leading " and" shows the text is appended to an existing condition;
        ' Last_Notification_Btn_Click sets " and Seen = 1" the same way.
        Quotes_Query = " and Fav = 1"
        Call Shw_Embd_Form(Quotes_Form, Me)

    End Sub

    ''' <summary>
    ''' Does not call Showform, so the tray icon and window state stay unchanged.
    ''' </summary>
    Private Sub Last_Notification_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Last_Notification_Btn.Click
        Header_Title_Lbl.Text = "آخر الإشعارات"
        Header_PicBx.Image = My.Resources.Notifications
        Quotes_Form.Close()
        Quotes_Query = " and Seen = 1"
        Call Shw_Embd_Form(Quotes_Form, Me)
    End Sub

    Private Sub Settings_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Settings_Btn.Click, Settings.Click

        Showform(Me)
        Header_Title_Lbl.Text = "الإعدادات"
        Header_PicBx.Image = My.Resources.Settings
        Quotes_Form.Close()
        Call Shw_Embd_Form(Settings_Form, Me)

    End Sub

    Private Sub Others_Btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Others_Btn.Click

        Header_Title_Lbl.Text = "تطبيقات اخرى"
        Header_PicBx.Image = My.Resources.Fav_Menu
        ' The URL is assigned again before embedding, which reloads the apps page.
        Web_Form.Web_WebBrw.Url = New Uri("http://www.apps-portal.example/apps/APPS.html")
        Call Shw_Embd_Form(Web_Form, Me)

    End Sub

    Private Sub Main_Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim Result_Of_Key_Press As Boolean = e.KeyCode.Equals(Windows.Forms.Keys.F4) AndAlso e.Alt

    End Sub

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Now.Click

        Dim q As MsgBoxResult
        ' Only OK closes; FormClosing then removes the tray icon.
        q = MsgBox("هل تريد غلق البرنامج؟", MsgBoxStyle.OkCancel)
        If q = MsgBoxResult.Cancel Then
            Exit Sub
        Else
            Me.Close()
        End If

    End Sub

End Class
