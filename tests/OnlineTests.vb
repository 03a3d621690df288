Imports System.Net

Public Class OnlineTests

    ''' <summary>
    ''' Serves the bundled feeds from this machine, with one new post, author and track each and
    ''' the given version, and points the profile's json_Files.txt at them.
    ''' </summary>
    Private Shared Function ServeFeeds(dir As String, version As String) As HttpListener
        Dim bundled = IO.Path.Combine(Application.StartupPath, "json")
        ' Each feed is the bundled copy with one new item spliced in at the front of its array, so
        ' an import that stops at the first item already held still reaches post 5, author 3 and
        ' track 3.
        Dim feeds As New Dictionary(Of String, String) From {
            {"settings.json", IO.File.ReadAllText(IO.Path.Combine(bundled, "settings.json")).Replace("1.0.0.0", version)},
            {"Quotes.json", IO.File.ReadAllText(IO.Path.Combine(bundled, "Quotes.json")).Replace("{""posts"": [", "{""posts"": [{""post"": {""ID"": ""5"", ""post_author"": ""3"", ""post_date"": ""2026-12-14 09:00:00"", ""post_content"": ""جديد"", ""type"": ""text"", ""author_name"": ""الشيخ علي"", ""author_image"": """", ""special"": """"}},")},
            {"Authors.json", IO.File.ReadAllText(IO.Path.Combine(bundled, "Authors.json")).Replace("{""Authors"": [", "{""Authors"": [{""Author"": {""term_id"": ""3"", ""name"": ""الشيخ علي"", ""slug"": ""ali"", ""profile_image_url"": """"}},")},
            {"SndLst.json", IO.File.ReadAllText(IO.Path.Combine(bundled, "SndLst.json")).Replace("{""Tracks"": [", "{""Tracks"": [{""Track"": {""ID"": ""3"", ""Name"": ""جديد"", ""DwnURL"": ""http://x/notify1.wav"", ""Full_URL"": """", ""Description"": """"}},")}}
        ' Next's upper bound is exclusive, so the port falls between 20000 and 39999; a port
        ' already taken makes Start throw.
        Dim port = New Random().Next(20000, 40000)
        Dim server As New HttpListener
        server.Prefixes.Add("http://127.0.0.1:" & port & "/")
        server.Start()
        Threading.Tasks.Task.Run(Sub()
                                     While server.IsListening
                                         Dim context = server.GetContext()
                                         ' The path minus its leading slash, such as
                                         ' settings.json, is the dictionary key. An unknown path
                                         ' throws and ends the loop, and so does GetContext once
                                         ' the listener stops.
                                         Dim body = Text.Encoding.UTF8.GetBytes(feeds(context.Request.Url.AbsolutePath.TrimStart("/"c)))
                                         context.Response.OutputStream.Write(body, 0, body.Length)
                                         context.Response.Close()
                                     End While
                                 End Sub)
        ' The addresses are joined by commas in the order settings, Quotes, Authors, SndLst, the
        ' same order in which Download queues the local files.
        IO.File.WriteAllText(IO.Path.Combine(dir, "json_Files.txt"), String.Join(",", {"settings", "Quotes", "Authors", "SndLst"}.Select(Function(n) "http://127.0.0.1:" & port & "/" & n & ".json")))
        Return server
    End Function

    ''' <summary>
    ''' Queues the feeds as Loading_Load does when online (this machine's ping can't be made
    ''' true by a test), runs DownFiles and waits for the loading window to close.
    ''' </summary>
    Private Shared Sub Download()
        ' Lets any continuation that captures this thread's context be posted to its message
        ' queue, which the DoEvents loop below pumps.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim loading = Forms.Loading_Form
        For Each url In Split(readJSON(User_Profile_Path & "json_Files.txt", True), ",")
            loading.Queue_Files_Urls.Enqueue(url)
        Next
        For Each local In {settings_File, Quotes_File, Authors_File, SndLst_File}
            loading.Queue_Files_Locals.Enqueue(local)
        Next
        loading.DownFiles()
        ' Waits up to 20 seconds while pumping messages, and takes the loading window's disposal
        ' as the sign that download and import are done.
        Dim deadline = Date.Now.AddSeconds(20)
        While Not loading.IsDisposed AndAlso Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(loading.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheDownloadedFeedsLandInTheProfileAndTheirNewItemsReachTheDatabase()
        Dim dir = Imported()
        Using ServeFeeds(dir, "1.0.0.0")
            Download()
        End Using
        Assert.Contains("الشيخ علي", IO.File.ReadAllText(IO.Path.Combine(dir, "json", "Authors.json")))
        Assert.Equal("جديد", Scalar("Select post_content AS V From Post Where ID = 5"))
        Assert.Equal("الشيخ علي", Scalar("Select name AS V From Authors Where term_id = 3"))
        Assert.Equal("جديد", Scalar("Select Name AS V From Tracks Where ID = 3"))
        Assert.Equal(5L, Scalar("Select Count(*) AS V From Post"))
        Assert.False(Forms.ADS_Form.Visible)
    End Sub

    <Fact>
    Public Sub ANewerVersionInTheFeedOpensTheNoticeWithItsLinkWhichClosesByKeyOrExit()
        Dim dir = Imported()
        Using ServeFeeds(dir, "2.0.0.0")
            Download()
        End Using
        Dim notice = Forms.ADS_Form
        Assert.True(notice.Visible)
        Assert.Equal("تم اصدار جديد من البرنامج ..اضغط للتحميل", notice.ADS_MSG_Lbl.Text)
        Assert.Equal("www.quotes-site.example/download/setup.exe", Details_Url.ToString())
        Dim area = Screen.PrimaryScreen.WorkingArea
        ' The notice sits at the bottom right of the primary screen's working area with a 5-pixel
        ' margin: a 300 by 100 notice on a 1920 by 1040 area goes to (1615, 935).
        Assert.Equal(New Point(area.Width - notice.Width - 5, area.Height - notice.Height - 5), notice.Location)
        Raise(notice, "OnKeyDown", New KeyEventArgs(Keys.Space))
        Assert.False(notice.Visible)
        ' After the key closes the notice, the default instance is read again, which gives a new
        ' form if the old one was disposed.
        notice = Forms.ADS_Form
        notice.Show()
        Raise(notice.Exit_Lbl, "OnClick")
        Assert.False(notice.Visible)
    End Sub

    <Fact>
    Public Sub TheRunKeyFollowsTheStartupSetting()
        Imported()
        Assert.Equal("""" & Application.ExecutablePath & """", ViewTests.RunKey().GetValue(Application.ProductName))
        ' Imported leaves the quoted executable path in the Run key; with Startup set to 0,
        ' another import must delete that value, not blank it.
        ExecuteQuery("Update Settings Set Value = '0' Where Name = 'Startup'")
        Forms.Loading_Form.Show()
        Assert.Null(ViewTests.RunKey().GetValue(Application.ProductName))
    End Sub

    <Fact>
    Public Sub DwnldJsonOpensNoLoadingWindowWhenTheQuotesWereWrittenToday()
        Imported()
        ExecuteQuery("Delete From Post Where ID = 4")
        Assert.True(Dwnld_Json(True, True))
        Assert.Equal(3L, Scalar("Select Count(*) AS V From Post"))
        ' While the Quotes file was written today, Dwnld_Json(True, True) returns True and imports
        ' nothing, so post 4 stays gone. Dated a day back, it returns False and the import
        ' restores post 4.
        IO.File.SetLastWriteTime(Quotes_File, Date.Now.AddDays(-1))
        Assert.False(Dwnld_Json(True, True))
        Assert.Equal(4L, Scalar("Select Count(*) AS V From Post"))
    End Sub

End Class
