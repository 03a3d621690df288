''' <summary>
''' Drives MsgBx_Form, the popup that shows one post, through what a person sees and does: which
''' unseen post it shows and marks seen, thumbnails and preview, the favourite icon, copying,
''' closing, and the countdown set afterwards. Tests that check a particular post first mark every
''' other post seen, leaving that post as the only one to show.
''' </summary>
Public Class PopupTests

    Private Shared Function ShowPopup() As MsgBx_Form
        ' Fresh clears this default instance, so each test gets a new popup, and Show is what
        ' fills it with a post.
        Dim popup As MsgBx_Form = Forms.MsgBx_Form
        popup.Show()
        Return popup
    End Function

    <Fact>
    Public Sub ThePopupShowsAnUnseenPostAndMarksItSeen()
        Imported()
        ExecuteQuery("Update Post Set Seen = 1 Where ID <> 2")
        Dim popup = ShowPopup()
        Assert.Equal("الشيخ محمد", popup.Author_Name_Lbl.Text)
        Assert.Equal("تبسمك في وجه أخيك صدقة" & vbCrLf & "وإماطتك الأذى عن الطريق صدقة", popup.MsgBx_TxtBx.Text)
        Assert.False(popup.Special_PicBx.Visible)
        Assert.EndsWith("fav.gif", popup.Fav_PicBx.ImageLocation)
        Assert.Equal(1L, Scalar("Select Count(*) AS V From Post Where ID = 2 And Seen = 1 And SeenDate Is Not Null"))
        popup.Close()
    End Sub

    <Fact>
    Public Sub APostWithNoAuthorOrSpecialShowsAndIsMarkedSeen()
        Imported()
        ExecuteQuery("Update Post Set Seen = 1")
        ' Post 9 has only ID, text and type. The popup must still show it and mark it seen, while
        ' the timer from AnswerNextMessageBox closes the message box expected along the way.
        ExecuteQuery("Insert Into Post (ID, post_content, type) Values (9, 'x', 'photo')")
        AnswerNextMessageBox()
        Dim popup = ShowPopup()
        Assert.Equal("x", popup.MsgBx_TxtBx.Text)
        Assert.Equal(1L, Scalar("Select Count(*) AS V From Post Where ID = 9 And Seen = 1"))
        popup.Close()
    End Sub

    <Fact>
    Public Sub APhotoOrVideoPostShowsItsThumbnailAndPreview()
        Imported()
        ExecuteQuery("Update Post Set Seen = 1 Where ID <> 4")
        ' This is a watch address with a time parameter: the expected thumbnail carries the ID
        ' abc-123XYZ with its hyphen kept and the &t=5 part dropped.
        ExecuteQuery("Update Post Set special = 'https://www.youtube.com/watch?v=abc-123XYZ&t=5' Where ID = 4")
        Dim popup = ShowPopup()
        Assert.True(popup.Special_PicBx.Visible)
        Assert.Equal("http://img.youtube.com/vi/abc-123XYZ/default.jpg", popup.Special_PicBx.ImageLocation)
        ' A left click opens Preview_Form with the flash player on the same ID and the post's
        ' text; a second click on the thumbnail closes it.
        Raise(popup.Special_PicBx, "OnMouseClick", LeftClick)
        Assert.True(Forms.Preview_Form.Visible)
        Assert.Equal("http://youtube.com/v/abc-123XYZ", Forms.Preview_Form.Video_ShkWav.Movie)
        Assert.Equal(popup.MsgBx_TxtBx.Text, Forms.Preview_Form.Preview_TxtBx.Text)
        Raise(popup.Special_PicBx, "OnMouseClick", LeftClick)
        Assert.False(Forms.Preview_Form.Visible)
        popup.Close()
    End Sub

    <Fact>
    Public Sub WhenEveryPostHasBeenSeenAllAreMarkedUnseenAgain()
        Imported()
        ExecuteQuery("Update Post Set Seen = 1, SeenDate = GETDATE()")
        ' Showing the popup with every post seen is expected to reset all four posts to null Seen
        ' and SeenDate, and then to show no post.
        Dim popup = ShowPopup()
        Assert.Equal(4L, Scalar("Select Count(*) AS V From Post Where Seen Is Null And SeenDate Is Null"))
        ' With no post, the text stays empty, and a double click copies nothing.
        Raise(popup.MsgBx_TxtBx, "OnDoubleClick")
        Assert.False(popup.Copied_Lbl.Visible)
        popup.Close()
    End Sub

    <Fact>
    Public Sub TheFavouriteIconTogglesFavBothWays()
        Imported()
        ExecuteQuery("Update Post Set Seen = 1 Where ID <> 3")
        Dim popup = ShowPopup()
        Raise(popup.Fav_PicBx, "OnClick", LeftClick)
        Assert.Equal(1L, Scalar("Select Fav AS V From Post Where ID = 3 And FavDate Is Not Null"))
        Assert.EndsWith("fav_hover.gif", popup.Fav_PicBx.ImageLocation)
        Raise(popup.Fav_PicBx, "OnClick", LeftClick)
        Assert.Equal(0L, Scalar("Select Fav AS V From Post Where ID = 3"))
        Assert.EndsWith("fav.gif", popup.Fav_PicBx.ImageLocation)
        popup.Close()
    End Sub

    <Fact>
    Public Sub ADoubleClickCopiesTheText()
        Imported()
        Dim popup = ShowPopup()
        Raise(popup.MsgBx_TxtBx, "OnDoubleClick")
        Assert.Equal(popup.MsgBx_TxtBx.Text, Clipboard.GetText())
        Assert.True(popup.Copied_Lbl.Visible)
        popup.Close()
    End Sub

    <Fact>
    Public Sub ExitOrAKeyClosesThePopupAndStartsTheNextCountdownFromSettings()
        Imported()
        ' With Notify_PerMin at 7 and Clock called again, closing by Exit puts the next show 6.9
        ' to 7 minutes ahead. The pause end falls one minute after that to three decimal places,
        ' matching the bundled Pause_Time of 1.
        ExecuteQuery("Update Settings Set Value = '7' Where Name = 'Notify_PerMin'")
        Clock()
        Dim popup = ShowPopup()
        Raise(popup.Exit_Lbl, "OnClick")
        Assert.False(popup.Visible)
        Assert.InRange((Shw_Msgdatetime - Date.Now).TotalMinutes, 6.9, 7)
        Assert.Equal(1.0, (Pausedatetime - Shw_Msgdatetime).TotalMinutes, 3)
        Assert.True(Forms.Main_Form.Shw_Msgs_Tmr.Enabled)
        popup = ShowPopup()
        Raise(popup, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(popup.Visible)
    End Sub

    <Fact>
    Public Sub ThePauseBoxHoldsTheCountdownAndItsEndClosesThePopup()
        Imported()
        Dim popup = ShowPopup()
        ' While the box is checked, a tick after Pausedatetime has passed moves it about a minute
        ' ahead and keeps the popup open. Once unchecked, such a tick closes the popup and leaves
        ' Pause_State Unchecked.
        popup.Pause_Tmr_ChkBx.Checked = True
        Pausedatetime = Date.Now.AddMinutes(-1)
        Raise(popup.Auto_Close_Tmr, "OnTick")
        Assert.InRange((Pausedatetime - Date.Now).TotalSeconds, 58, 60)
        Assert.True(popup.Visible)
        popup.Pause_Tmr_ChkBx.Checked = False
        Pausedatetime = Date.Now.AddSeconds(-1)
        Raise(popup.Auto_Close_Tmr, "OnTick")
        Assert.False(popup.Visible)
        Assert.Equal(CheckState.Unchecked, Pause_State)
    End Sub

    <Fact>
    Public Sub AMissingSoundFilePlaysNothingAndThePopupAndNoticeStillShowAndClose()
        Imported()
        ' Every track then names a file that cannot be fetched, yet the popup still fills its
        ' text, starts Auto_Close_Tmr and closes.
        ExecuteQuery("Update Tracks Set DwnURL = 'http://www.quotes-site.example/snd/missing.wav'")
        Dim popup = ShowPopup()
        Assert.NotEqual("", popup.MsgBx_TxtBx.Text)
        Assert.True(popup.Auto_Close_Tmr.Enabled)
        Raise(popup.Exit_Lbl, "OnClick")
        Assert.False(popup.Visible)
        Dim notice = Forms.ADS_Form
        notice.Show()
        Dim area = Screen.PrimaryScreen.WorkingArea
        Assert.Equal(New Point(area.Width - notice.Width - 5, area.Height - notice.Height - 5), notice.Location)
        Raise(notice.Exit_Lbl, "OnClick")
        Assert.False(notice.Visible)
    End Sub

    <Fact>
    Public Sub ShowNowMovesThePopupToTheNextTick()
        Imported()
        Dim main = Forms.Main_Form
        ' Show_Msg_Now is expected to make the very next tick open the popup, and that tick leaves
        ' Shw_Msgs_Tmr disabled.
        Raise(main.Show_Msg_Now, "OnClick")
        Raise(main.Shw_Msgs_Tmr, "OnTick")
        Assert.True(Forms.MsgBx_Form.Visible)
        Assert.False(main.Shw_Msgs_Tmr.Enabled)
        Forms.MsgBx_Form.Close()
    End Sub

    <Fact>
    Public Sub TheCountdownShowsTheTimeLeft()
        Imported()
        ' With 5 minutes 30 seconds left, the label reads 00 05:30, or 05:29 if a second passes
        ' before the tick.
        Shw_Msgdatetime = Date.Now.AddMinutes(5).AddSeconds(30)
        Raise(Forms.Main_Form.Shw_Msgs_Tmr, "OnTick")
        Assert.Matches("^00 05:(29|30)$", Forms.Main_Form.Notify_After_Time_Lbl.Text)
    End Sub

End Class
