''' <summary>
''' Exercises the views Main_Form embeds in Main_Pnl: the quotes list with its thumbnails and
''' favourite icons, the favourite and last-notification filters, the authors list, settings with
''' the Run key, and the web pages and radio. Every test starts from Imported, and Listed reads the
''' quotes view back in screen order.
''' </summary>
Public Class ViewTests

    ''' <summary>
    ''' The texts that the embedded quotes list shows, top to bottom.
    ''' </summary>
    Private Shared Function Listed() As String()
        Assert.Same(Forms.Quotes_Form, Prv_Embd_Form)
        Assert.Same(Forms.Main_Form.Main_Pnl, Forms.Quotes_Form.Parent)
        ' Text boxes are sorted by Top for screen order and cut at the first line feed, so a
        ' two-line post gives only its first line.
        Return Forms.Quotes_Form.Controls.OfType(Of TextBox).OrderBy(Function(t) t.Top).Select(Function(t) t.Text.Split(ChrW(10))(0)).ToArray()
    End Function

    <Fact>
    Public Sub TheQuotesViewListsEveryPostWithItsThumbnailsAndCopiesAClickedText()
        Imported()
        ExecuteQuery("Update Post Set special = 'https://www.youtube.com/watch?v=abc-123XYZ&t=5' Where ID = 4")
        Raise(Forms.Main_Form.Quotes_Btn, "OnClick")
        Assert.Equal({"إنما الأعمال بالنيات", "تبسمك في وجه أخيك صدقة", "الكلمة الطيبة صدقة", "خيركم من تعلم القرآن وعلمه"}, Listed())
        ' Thumbnails are told apart by their 80 by 80 size, since the favourite icons are 18 by
        ' 18; two are expected, the bundled image and post 4's video preview.
        Dim thumbnails = Forms.Quotes_Form.Controls.OfType(Of PictureBox).Where(Function(p) p.Size = New Size(80, 80)).ToList()
        Assert.Equal({"http://www.quotes-site.example/img/post3.jpg", "http://img.youtube.com/vi/abc-123XYZ/default.jpg"}, thumbnails.Select(Function(p) p.ImageLocation).ToArray())
        Dim text = Forms.Quotes_Form.Controls.OfType(Of TextBox).First()
        Raise(text, "OnMouseUp", LeftClick)
        Assert.Equal(text.Text, Clipboard.GetText())
        Raise(thumbnails(0), "OnMouseClick", LeftClick)
        Assert.True(Forms.Preview_Form.Visible)
        Assert.Equal("http://www.quotes-site.example/img/post3.jpg", Forms.Preview_Form.Preview_PicBx.ImageLocation)
        Raise(thumbnails(0), "OnMouseClick", LeftClick)
        Assert.False(Forms.Preview_Form.Visible)
    End Sub

    <Fact>
    Public Sub APostWithNoTextAuthorOrSpecialIsListedAndItsClickCopiesNothing()
        Imported()
        ' Post 9 has empty text and no author ID, date or special, yet it must still add a fifth
        ' row; the clipboard is seeded so the check can show its click copied nothing.
        ExecuteQuery("Insert Into Post (ID, post_content, type, author_name) Values (9, '', 'text', 'x')")
        Clipboard.SetText("before")
        Raise(Forms.Main_Form.Quotes_Btn, "OnClick")
        Assert.Equal(5, Listed().Length)
        Raise(Forms.Quotes_Form.Controls.OfType(Of TextBox).First(Function(t) t.Text = ""), "OnMouseUp", LeftClick)
        Assert.Equal("before", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub TheFavouriteIconInTheListTogglesFav()
        Imported()
        Raise(Forms.Main_Form.Quotes_Btn, "OnClick")
        ' The first 18 by 18 box is a listed post's favourite icon. One mouse-up sets exactly one
        ' Fav with its FavDate and the hover image, and the next clears it.
        Dim icon = Forms.Quotes_Form.Controls.OfType(Of PictureBox).Where(Function(p) p.Size = New Size(18, 18)).First()
        Raise(icon, "OnMouseUp", LeftClick)
        Assert.Equal(1L, Scalar("Select Count(*) AS V From Post Where Fav = 1 And FavDate Is Not Null"))
        Assert.EndsWith("fav_hover.gif", icon.ImageLocation)
        Raise(icon, "OnMouseUp", LeftClick)
        Assert.Equal(0L, Scalar("Select Count(*) AS V From Post Where Fav = 1"))
    End Sub

    <Fact>
    Public Sub FavouritesAndLastNotificationsFilterOnceInTheirOwnOrder()
        Imported()
        ' Posts 1 and 3 are favourites, 3 with the later FavDate, while post 4 has the latest
        ' FavDate but Fav 0, so the view lists 3 then 1 and leaves out 4. Post 2 was seen after
        ' post 4, so the list reads 2 then 4. Quotes_Btn then lists all four again.
        ExecuteQuery("Update Post Set Fav = 1, FavDate = '2026-12-01 10:00:00' Where ID = 1")
        ExecuteQuery("Update Post Set Fav = 1, FavDate = '2026-12-02 10:00:00' Where ID = 3")
        ExecuteQuery("Update Post Set Fav = 0, FavDate = '2026-12-03 10:00:00' Where ID = 4")
        ExecuteQuery("Update Post Set Seen = 1, SeenDate = '2026-12-01 10:00:00' Where ID = 4")
        ExecuteQuery("Update Post Set Seen = 1, SeenDate = '2026-12-02 10:00:00' Where ID = 2")
        Dim main = Forms.Main_Form
        Raise(main.Fav, "OnClick")
        Assert.Equal({"الكلمة الطيبة صدقة", "إنما الأعمال بالنيات"}, Listed())
        Raise(main.Last_Notification_Btn, "OnClick")
        Assert.Equal({"تبسمك في وجه أخيك صدقة", "خيركم من تعلم القرآن وعلمه"}, Listed())
        Raise(main.Quotes_Btn, "OnClick")
        Assert.Equal(4, Listed().Length)
    End Sub

    <Fact>
    Public Sub AClickOnAnAuthorListsOnlyThatAuthorsQuotes()
        Imported()
        ' The expected list shows that the last picture box stands for the author of posts 2 and
        ' 4, whose quotes then replace the authors view.
        Raise(Forms.Main_Form.Authors_Menu, "OnClick")
        Dim authors = Forms.Authors_Form
        Assert.Same(authors, Prv_Embd_Form)
        Assert.Equal({"الشيخ أحمد", "الشيخ محمد"}, authors.Controls.OfType(Of Label).Select(Function(l) l.Text).ToArray())
        Raise(authors.Controls.OfType(Of PictureBox).Last(), "OnClick")
        Assert.Equal({"تبسمك في وجه أخيك صدقة", "خيركم من تعلم القرآن وعلمه"}, Listed())
    End Sub

    <Fact>
    Public Sub SettingsShowTheStoredValuesAndSaveWritesThemAndTheRunKey()
        Imported()
        ' The bundled settings are expected: 10 minutes between popups, a 1-minute pause, start-up
        ' on, both authors checked, and equal current and latest versions, so no version notice
        ' opens.
        Raise(Forms.Main_Form.Settings, "OnClick")
        Dim settings = Forms.Settings_Form
        Assert.Same(settings, Prv_Embd_Form)
        Assert.Equal("10", settings.Notify_PerMin_TxtBx.Text)
        Assert.Equal("1", settings.Pause_Time_TxtBx.Text)
        Assert.True(settings.Startup_ChkBx.Checked)
        Assert.Equal(2, settings.Authors_ChkLst.CheckedItems.Count)
        Assert.Equal("1.0.0.0", settings.Current_Ver_Lbl.Text)
        Assert.Equal("1.0.0.0", settings.Latest_Ver_Lbl.Text)
        Assert.Equal("تنبيه", settings.Notify_Snd_CmBx.Text)
        Assert.False(Forms.ADS_Form.Visible)

        ' Saving writes each value as text. The unchecked first author leaves Authors as 2, sound
        ' index 1 stores Track_ID 2, Startup 0 deletes the Run value, and the countdown restarts
        ' 14.9 to 15 minutes ahead.
        settings.Notify_PerMin_TxtBx.Value = 15
        settings.Pause_Time_TxtBx.Value = 3
        settings.Authors_ChkLst.SetItemChecked(0, False)
        settings.Notify_Snd_CmBx.SelectedIndex = 1
        settings.Startup_ChkBx.Checked = False
        AnswerNextMessageBox()
        Raise(settings.Save_Btn, "OnClick")
        Assert.Equal("15", DoQuery("Settings", " Where Name='Notify_PerMin'", "Value"))
        Assert.Equal("3", DoQuery("Settings", " Where Name='Pause_Time'", "Value"))
        Assert.Equal("2", DoQuery("Settings", " Where Name='Authors'", "Value"))
        Assert.Equal("2", DoQuery("Settings", " Where Name='Track_ID'", "Value"))
        Assert.Equal("0", DoQuery("Settings", " Where Name='Startup'", "Value"))
        Assert.InRange((Shw_Msgdatetime - Date.Now).TotalMinutes, 14.9, 15)
        Assert.Null(RunKey().GetValue(Application.ProductName))

        settings.Startup_ChkBx.Checked = True
        AnswerNextMessageBox()
        Raise(settings.Save_Btn, "OnClick")
        Assert.Equal("""" & Application.ExecutablePath & """", RunKey().GetValue(Application.ProductName))
    End Sub

    <Fact>
    Public Sub SaveKeepsTheStoredSoundWhenNoneIsSelected()
        Imported()
        ' Track_ID 9 matches no imported track, so no sound is selected; saving must keep 9 rather
        ' than write over it.
        ExecuteQuery("Update Settings Set Value = '9' Where Name = 'Track_ID'")
        Raise(Forms.Main_Form.Settings, "OnClick")
        Dim settings = Forms.Settings_Form
        settings.Notify_PerMin_TxtBx.Value = 15
        AnswerNextMessageBox()
        Raise(settings.Save_Btn, "OnClick")
        Assert.Equal("15", DoQuery("Settings", " Where Name='Notify_PerMin'", "Value"))
        Assert.Equal("9", DoQuery("Settings", " Where Name='Track_ID'", "Value"))
    End Sub

    ''' <summary>
    ''' Opens the Run key read-only; GetValue gives Nothing when the program's value is absent,
    ''' which the Null checks rely on.
    ''' </summary>
    Friend Shared Function RunKey() As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
    End Function

    <Fact>
    Public Sub OthersHelpAndRadioShowTheirPagesAndPlayer()
        Imported()
        Dim main = Forms.Main_Form
        Raise(main.Others_Btn, "OnClick")
        Assert.Same(Forms.Web_Form, Prv_Embd_Form)
        Assert.Equal("تطبيقات اخرى", main.Header_Title_Lbl.Text)
        ' Mono can't hand a web address to an opener (see the README), after the window shows.
        Dim e = Record.Exception(Sub() Raise(main.Support, "OnClick"))
        ' Raise calls through reflection, so the thrown error arrives wrapped and its
        ' InnerException is checked; the window and header title must already have changed by
        ' then.
        Assert.IsType(Of ComponentModel.Win32Exception)(e.InnerException)
        Assert.True(main.Visible)
        Assert.Equal("مساعدة", main.Header_Title_Lbl.Text)
        Raise(main.Radio_PicBx, "OnClick")
        Assert.True(main.Radio_WMP.Visible)
        Assert.Equal("http://emanlive.com/p/other/playlist.asx", main.Radio_WMP.URL)
        Raise(main.Radio, "OnClick")
        Assert.False(main.Radio_WMP.Visible)
    End Sub

    <Fact>
    Public Sub FavsFormLooksUpAPostByItsIdAndBlankEmbedsTheQuotes()
        Imported()
        Dim favs = Forms.Favs_Form
        favs.Show()
        ' Typing 3 shows post 3's text; the non-numeric "three" leaves that text in place rather
        ' than clearing it.
        favs.TextBox1.Text = "3"
        Raise(favs.Button1, "OnClick")
        Assert.Equal("الكلمة الطيبة صدقة", favs.TextBox2.Text)
        favs.TextBox1.Text = "three"
        Raise(favs.Button1, "OnClick")
        Assert.Equal("الكلمة الطيبة صدقة", favs.TextBox2.Text)
        favs.Close()
        Forms.Main_Form.Show()
        ' Showing Blank after Main_Form is expected to embed the quotes view with all four posts.
        Forms.Blank.Show()
        Assert.Equal(4, Listed().Length)
    End Sub

End Class
