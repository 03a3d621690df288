Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Text.RegularExpressions
Partial Public Class MsgBx_Form
    Private MouseIsDown As Boolean = False
    Private MouseIsDownLoc As Point
    Private animator As FormAnimator
    Public PostID
    Public Type
    Public Vid = Nothing
    Public Special = Nothing
    Public WebBrowser1 As System.Windows.Forms.WebBrowser

    Public Sub New()
        InitializeComponent()
        ' Drag tracking is wired to both the form and the author label, matching the MouseUp
        ' handler below.
        AddHandler Me.MouseMove, AddressOf MsgBx_Form_MouseMove
        AddHandler Author_Name_Lbl.MouseMove, AddressOf MsgBx_Form_MouseMove
    End Sub

    Private Sub MsgBx_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This form will be trigger from the main form timer 
        Try
            Dim Track_ID As Object = DoQuery("Settings", " Where Name='Track_ID'", "Value", False)
            Dim Media As Object = DoQuery("Tracks", " Where ID='" & Track_ID & "'", "DwnURL", False)
            ' Only the file name of DwnURL is kept, and it is looked up under the local SND
            ' folder.
            Dim Media_text As String = Path.GetFileName(Media)
            Dim file_path As String = Application.StartupPath + "\SND\" & Media_text
            ' Background mode returns at once, so loading goes on while the sound plays. A missing
            ' sound file plays nothing.
            If File.Exists(file_path) Then My.Computer.Audio.Play(file_path, AudioPlayMode.Background)
            Design_Object(Me, False)
            Special_PicBx.Visible = False

            Me.TopMost = True

            ' pause state checkstate for the pause reset check box       
            Pause_Tmr_ChkBx.CheckState = Pause_State

            'put messagebox is in the bottom right side 
            Me.Location = New Point(((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) - 5), ((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) - 5))

            ' this formanimator is  opening usiang roll method to form and the direction is down 
            animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Roll, FormAnimator.AnimationDirection.Down, 500)

            ' this if is for checking what if the post didnt show 
            If DoQuery("Post", " Select   TOP 1 * From Post Where Seen IS NULL ORDER BY NEWID()", Nothing, True) Then

                ' If the ID is DBNull, every post is marked unseen again and a new random one is
                ' fetched, so the fields below read that second result.
                PostID = DS.Tables("Post").Rows(0)("ID")
                ' this if is checking Post ID is not the end of Post then we start from begin 
                If IsDBNull(PostID) Then

                    ExecuteQuery(" Update Post Set Seen = NULL ")
                    DoQuery("Post", " Select   TOP 1 * From Post Where Seen IS NULL ORDER BY NEWID()", Nothing, True)
                    PostID = DS.Tables("Post").Rows(0)("ID")
                End If

                Author_Name_Lbl.Text = DS.Tables("Post").Rows(0)("author_name").ToString
                MsgBx_TxtBx.Text = DS.Tables("Post").Rows(0)("post_content")
                ' TextBox breaks lines only on CRLF, so "a" LF "b" becomes "a" CRLF "b".
                MsgBx_TxtBx.Text = Replace(MsgBx_TxtBx.Text, vbLf, vbCrLf)
                Special = DS.Tables("Post").Rows(0)("Special").ToString
                Type = DS.Tables("Post").Rows(0)("type")
                ' Val of the text turns a DBNull Fav into 0, so a missing value shows as not
                ' favourite.
                Dim fav As Double = Val(DS.Tables("Post").Rows(0)("Fav").ToString)
                If fav = 1 Then
                    Fav_PicBx.ImageLocation = Application.StartupPath & "\IMG\fav_hover.gif"
                Else
                    Fav_PicBx.ImageLocation = Application.StartupPath & "\IMG\fav.gif"
                End If

                ' Any type other than photo or video leaves the thumbnail hidden, as set earlier.
                Select Case Type
                    Case "photo"

                        Special_PicBx.Visible = True
                        Special_PicBx.ImageLocation = Special
                        Special_PicBx.Size = New Size(80, 80)
                        Special_PicBx.SizeMode = PictureBoxSizeMode.StretchImage
                    Case ("video")
                        If Special.contains("youtube") Then
                            ' From "watch?v=abc-123&t=1" this captures "abc-123"; with no match
                            ' Vid is an empty string.
                            Vid = Regex.Match(Special, "v=([\w-]+)").Groups(1).Value
                            Special_PicBx.Visible = True
                            Special_PicBx.ImageLocation = "http://img.youtube.com/vi/" & Vid & "/default.jpg"
                        ElseIf Special.contains("vimeo") Then
                            Dim Json As Object
                            Dim jobj As JObject
                            ' The oEmbed reply is JSON that carries video_id and thumbnail_url.
                            Dim Oembed_Url As String = "http://vimeo.com/api/oembed.json?url=" & Special
                            Json = readWEBJSON(Oembed_Url)
                            jobj = JObject.Parse(Json)
                            Vid = jobj.SelectToken("video_id")
                            Special_PicBx.Visible = True
                            Special_PicBx.ImageLocation = jobj.SelectToken("thumbnail_url")

                        End If

                End Select
                ' Marking the post seen keeps the "Seen IS NULL" pick from choosing it again until
                ' the whole table is reset.
                ExecuteQuery(" Update Post Set Seen = 1 , SeenDate = GETDATE() Where ID =" & PostID)

            Else
                ' With no unseen post left, all posts are reset, so the next popup has the full
                ' set to pick from again.
                ExecuteQuery(" Update Post Set Seen = NULL , SeenDate = NULL")
            End If

            ' this timer counts down until the message closes by itself 
            Auto_Close_Tmr.Enabled = True
            Auto_Close_Tmr.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Special_PicBx_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Special_PicBx.MouseClick
        ' A second click on the thumbnail closes the preview instead of reopening it.
        If Preview_Form.Visible = True Then
            Preview_Form.Close()
        Else

            Preview_Form.StartPosition = FormStartPosition.CenterParent
            Preview_Form.Visible = True
            Preview_Form.Preview_TxtBx.Text = MsgBx_TxtBx.Text
            Select Case Type
                Case "photo"
                    Preview_Form.Preview_PicBx.Visible = True
                    ' For photos this is the same image location the thumbnail loaded.
                    Preview_Form.Preview_PicBx.ImageLocation = CType(sender, PictureBox).ImageLocation
                    Preview_Form.Preview_PicBx.SizeMode = PictureBoxSizeMode.StretchImage
                Case "video"


                    If Special.Contains("youtube") Then

                        Preview_Form.Video_ShkWav.Visible = True
                        Preview_Form.Video_ShkWav.Movie = "http://youtube.com/v/" & Vid

                    ElseIf Special.Contains("vimeo") Then

                        Preview_Form.Video_ShkWav.Visible = True
                        Preview_Form.Video_ShkWav.Movie = "http://vimeo.com/moogaloop.swf?clip_id=" & Vid

                    End If
            End Select

        End If

    End Sub

    Private Sub MsgBx_Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' this condition for down animation when form close 
        If animator IsNot Nothing Then animator.Direction = FormAnimator.AnimationDirection.Down
        ' we can also reset timer by pressing on space, escape or enter key 
    End Sub

    Private Sub MsgBx_Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Space Or e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Then Reset_Timer()
    End Sub

    Private Sub Reset_Timer()

        ' this sub is responsible for resetting the timer and return back to main window all time setting date time is 
        ' here in mainform 
        Try

            ' The next show time is built from now, and the pause end is built from that next show
            ' time.
            Me.Hide()
            Copied_Lbl.Visible = False
            ' Stopping and starting the main timer restarts its interval count from now.
            Main_Form.Shw_Msgs_Tmr.Stop()
            Main_Form.Shw_Msgs_Tmr.Enabled = False
            ' here we set and determine  on form closing the value of time must be added to the textbox and must be shown in form every time its open 
            Shw_Msgdatetime = Shw_AT_Time(Date.Now, 0, Notify_PerMin)
            ' pause datetime just for user know when do pause comeback from main menu no play with that value 
            Pausedatetime = Shw_AT_Time(Shw_Msgdatetime, 0, Pause_Time)
            ' Saved so the next popup restores this checkbox when it loads.
            Pause_State = Pause_Tmr_ChkBx.CheckState
            Main_Form.Shw_Msgs_Tmr.Start()
            Main_Form.Shw_Msgs_Tmr.Enabled = True
            Me.Close()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Auto_Close_Tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Auto_Close_Tmr.Tick
        Dim currentdt As Date = Date.Now
        'timer difference in it 
        Time_Difference = Pausedatetime - currentdt
        If Pause_Tmr_ChkBx.CheckState = CheckState.Unchecked Then

            ' Only the Minutes and Seconds parts are shown, so hours drop out: 1h 02m 05s shows as
            ' "02:05".
            Diff_Lbl.Text = Format(Time_Difference.Minutes, "00") & ":" & Format(Time_Difference.Seconds, "00")
            If Time_Difference.TotalSeconds <= 0 Then Reset_Timer()

        Else

            ' While paused, the deadline keeps moving forward from now, so unchecking resumes with
            ' the full Pause_Time left.
            Pausedatetime = Shw_AT_Time(Date.Now, 0, Pause_Time)

        End If

    End Sub

    Private Sub MsgBx_Form_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If MouseIsDown = True Then
            ' Subtracting the grab offset keeps the grabbed point under the cursor.
            Me.Location = Cursor.Position - New Point(MouseIsDownLoc.X, MouseIsDownLoc.Y)
            Me.TopMost = True
        End If
    End Sub

    Private Sub MsgBx_Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Author_Name_Lbl.MouseDown
        ' The grab offset is the cursor's distance from the form's corner.
        MouseIsDown = True
        MouseIsDownLoc = New Point(Cursor.Position.X - Me.Location.X, Cursor.Position.Y - Me.Location.Y)
    End Sub

    Private Sub MsgBx_Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, Author_Name_Lbl.MouseUp
        ' i used mouose hover to drag the notification form from left upper side to right bottom side
        MouseIsDown = False

    End Sub

    Private Sub Exit_Lbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Lbl.Click
        ' when exit button is press the Time must be reset and again added to the textbox time that now 
        Reset_Timer()
    End Sub

    Private Sub MsgBx_TxtBx_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MsgBx_TxtBx.DoubleClick
        ' copy the text to the clip board 
        ' to make the message notification more interactive by double click in the message copy the text and 
        ' post it 
        Copied_Lbl.Visible = False
        MsgBx_TxtBx.SelectAll()
        ' Clipboard.SetText throws on an empty string, so an empty text copies nothing.
        If MsgBx_TxtBx.Text = "" Then Exit Sub
        Clipboard.SetText(MsgBx_TxtBx.Text)
        Copied_Lbl.Visible = True

    End Sub

    Private Sub Fav_PicBx_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Fav_PicBx.Click

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' The stored Fav value decides the toggle, not the icon currently shown.
            Dim Is_Fav As Boolean = DoQuery("Post", " Where ID=" & PostID & " AND Fav= 1", Nothing, False)
            If Is_Fav Then
                If Update_Fav(PostID, 0) Then Fav_PicBx.ImageLocation = Application.StartupPath & "\IMG\fav.gif"
            Else
                If Update_Fav(PostID, 1) Then Fav_PicBx.ImageLocation = Application.StartupPath & "\IMG\fav_hover.gif"
            End If


        Else
            Exit Sub
        End If
    End Sub
    Private Function Update_Fav(ByVal ID, ByVal Fav) As Object
        ' this function updates the favourite status of the post 
        If ExecuteQuery("update Post Set Fav=" & Fav & " , FavDate=GETDATE() Where ID=" & ID) Then Return True
        Return False
    End Function

End Class
