' Loads the app's data at start. When a test URL answers, it downloads the JSON files listed in
' json_Files.txt one at a time; otherwise it copies the local copies from json_local into json.
' Either way, FillTables then loads tracks, quotes and authors from the JSON into database tables,
' checks the app version and closes the form. Two queues, filled in the same order, pair each URL
' with its local path. DownFiles dequeues one pair and the completion handler calls it again, so
' downloads run in sequence and FillTables runs after the last one. The load handler also syncs
' the per-user Run registry entry with the Startup setting.
Imports System.Net
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports Microsoft.Win32
Public Class Loading_Form
    ''' <summary>
    ''' Remote URLs from json_Files.txt, dequeued in step with Queue_Files_Locals, so the nth URL is
    ''' saved to the nth local path.
    ''' </summary>
    Public Queue_Files_Urls = New Queue
    ''' <summary>
    ''' Target paths in the order settings, quotes, authors, sound list; json_Files.txt must list
    ''' its URLs in this same order.
    ''' </summary>
    Public Queue_Files_Locals = New Queue
    ''' <summary>
    ''' Cache of the SndLst JSON text, read at most once per form instance.
    ''' </summary>
    Private JSON_Tracks_str = Nothing

    Private Sub Loading_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.TopMost = True

            ' json_Files.txt holds the download URLs as one comma-separated list.
            Dim whole_File() As String = Split(readJSON(User_Profile_Path & "json_Files.txt", True), ",")
            Dim JSONFiles() As String = {settings_File, Quotes_File, Authors_File, SndLst_File}
            ' The queues are filled only when online. Offline they stay empty, so DownFiles does
            ' nothing.
            ' One check decides both the downloads here and the offline fill below.
            Dim Online As Boolean = IsConnectionAvailable("http://www.quotes-feed.example/hmasat/JSON/test.txt")
            If Online = True Then
                For Each JSON_File As String In whole_File
                    Queue_Files_Urls.Enqueue(JSON_File)
                Next
                For Each JSON_File As String In JSONFiles
                    Queue_Files_Locals.Enqueue(JSON_File)
                Next
            End If

            Dim Appname As String = Application.ProductName
            Dim AppPath As String = Application.ExecutablePath
            ' The Startup setting decides whether the app runs at logon: the per-user Run key gets
            ' a value named after the product, holding the exe path in quotes so paths with spaces
            ' still launch.
            Dim StartUpStatus = DoQuery("Settings", " Where Name='Startup'", "Value", False)
            If StartUpStatus Then
                Dim regKey As Microsoft.Win32.RegistryKey
                regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
               ("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                regKey.SetValue(Appname, Chr(34) & AppPath & Chr(34))
                regKey.Close()
            Else
                Dim regKey As Microsoft.Win32.RegistryKey
                regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey _
                        ("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                ' The False argument suppresses the error when the value is already absent, so
                ' turning startup off repeatedly is harmless.
                regKey.DeleteValue(Appname, False)
                regKey.Close()
            End If

            ' Offline, the local copies overwrite the json folder's files and the tables are
            ' filled at once; the DownFiles call below then finds empty queues and does nothing.
            If Online = False Then
                File.Copy(User_Profile_Path & "json_local\Quotes.json", User_Profile_Path & "json\Quotes.json", True)
                File.Copy(User_Profile_Path & "json_local\Authors.json", User_Profile_Path & "json\Authors.json", True)
                File.Copy(User_Profile_Path & "json_local\SndLst.json", User_Profile_Path & "json\SndLst.json", True)
                File.Copy(User_Profile_Path & "json_local\settings.json", User_Profile_Path & "json\settings.json", True)
                FillTables()
            End If
            DownFiles()
        Catch ex As Exception
            ' Any exception during setup shows its message and closes the form.
            MsgBox(ex.Message)
            Me.Close()
        End Try
    End Sub
    Sub DownFiles()
        ' Comparing an Integer Count with Nothing compares it with 0, so this runs while pairs
        ' remain. Each file gets a new WebClient with its own handlers.
        If Queue_Files_Urls.count <> Nothing Then
            Dim client As New WebClient
            AddHandler client.DownloadFileCompleted, AddressOf client_DownloadFileCompleted
            AddHandler client.DownloadProgressChanged, AddressOf client_DownloadProgressChanged
            Dim Url, path
            Url = Queue_Files_Urls.Dequeue()
            path = Queue_Files_Locals.Dequeue()
            client.DownloadFileAsync(New Uri(Url), path)
        End If
    End Sub
    Private Sub client_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        Try
            ' Count is checked before the next dequeue, so 0 means the file just finished was the
            ' last. With four URLs, the completions see 3, 2, 1 and then 0, and only the last
            ' fills the tables.
            If Queue_Files_Urls.count = Nothing Then
                FillTables()
            End If
            DownFiles()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills run in the order tracks, quotes, authors, then the version check. Each fill resets the
    ''' shared progress bar to its own item count and catches its own errors, so the form still
    ''' closes after a failed fill.
    ''' </summary>
    Private Sub FillTables()
        Fill_SndLst_Database()
        Fill_Quotes_Database()
        Fill_Authors_Database()
        Status_Lbl.Text = "تم التحديث"
        ProgressBar_DwnLd.Value = 0
        Compare_Ver()
        Me.Close()
    End Sub
    Private Sub client_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        ' Shows the bytes of the current file only; the count restarts with each file's new
        ' WebClient.
        Bytes_Lbl.Text = e.BytesReceived.ToString()
    End Sub

    Private Sub Compare_Ver()
        Dim str As Object = readJSON("settings", False)
        Dim CurrentSW_ver As String = GetType(Loading_Form).Assembly.GetName().Version.ToString
        Try
            Dim obj As JObject = JObject.Parse(str)
            ' Settings[2] holds the published version and Settings[0] the download link.
            Dim version = obj.SelectToken("Settings[2].Ver") : Dim DwnL = obj.SelectToken("Settings[0].DwnLnk")

            If CurrentSW_ver <> version Then
                ADS_Form.ADS_MSG_Lbl.Text = "تم اصدار جديد من البرنامج ..اضغط للتحميل"
                Details_Url = DwnL
                ADS_Form.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "FillDatabaseTables"
    Private Sub Fill_Quotes_Database()
        Try
            Dim Last_Post_Date As Date = DoQuery("Post", " Select  TOP 1 * From Post Order By post_date DESC", "post_date", True)
            ' Gives a negative offset for DATEADD. If the newest post is 10 days old, Cutoff_Days
            ' is 10 - 60 = -50, so the cutoff falls 50 days ago, which is 60 days before the
            ' newest post.
            Dim Cutoff_Days As Integer = (Now - Last_Post_Date).Days - 60

            ' Old posts are pruned only when more than 500 non-favourites are newer than the
            ' cutoff. Rows with Fav set are never deleted here.
            If DoQuery("Post", " Select Count(Id) AS Count_Id From Post Where post_date >  DATEADD(d,  " & Cutoff_Days & ",GETDATE()) and Fav is null ", "Count_Id", True) > 500 Then ExecuteQuery("DELETE From Post Where post_date <  DATEADD(d,  " & Cutoff_Days & ",GETDATE()) and Fav is null ")

            Dim Posts_Obj_Str As Object = readJSON("Quotes", False)
            Dim obj As JObject = JObject.Parse(Posts_Obj_Str)

            ProgressBar_DwnLd.Value = 0 : ProgressBar_DwnLd.Minimum = 0
            ProgressBar_DwnLd.Maximum = obj.SelectToken("posts").Count
            For Each Posts As JToken In obj.SelectToken("posts")
                ' DoEvents lets the form repaint the progress bar during this long synchronous
                ' loop.
                Application.DoEvents()
                ProgressBar_DwnLd.Value += 1
                Dim pid As String = Posts.SelectToken("post").SelectToken("ID")
                Dim pAuthor As String = Posts.SelectToken("post").SelectToken("post_author")
                Dim pdate As String = Posts.SelectToken("post").SelectToken("post_date")
                Dim pContent As String = Posts.SelectToken("post").SelectToken("post_content")
                Dim pType As String = Posts.SelectToken("post").SelectToken("type")
                Dim pAuthor_name As String = Posts.SelectToken("post").SelectToken("author_name")
                Dim pAuthor_image As String = Posts.SelectToken("post").SelectToken("author_image")
                Dim pSpecial As String = Posts.SelectToken("post").SelectToken("special")

                If IsDBNull(pid) Then
                ElseIf DoQuery("Post", " Where Id = " & Val(pid), Nothing, False) Then
                    Exit For
                Else
                    insertstring = "insert into Post (Id,post_author,post_date,post_content,type,author_name,author_image,special) values "
                    ' Single quotes are doubled to keep text inside SQL literals, N'' keeps
                    ' Unicode text intact, and style 120 reads the date as yyyy-mm-dd hh:mi:ss.
                    insertstring = insertstring & "(" & Val(pid) & "," & Val(pAuthor) & ",Convert(DateTime, '" & Replace(pdate, "'", "''") & "', 120),N'" & Replace(pContent, "'", "''") & "','" & Replace(pType, "'", "''") & "',N'" & Replace(pAuthor_name, "'", "''") & "','" & Replace(pAuthor_image, "'", "''") & "','" & Replace(pSpecial, "'", "''") & "')"
                    ExecuteQuery(insertstring)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Fill_Authors_Database()
        Try
            insertstring = Nothing

            Dim JSON_Authors As Object = readJSON("Authors", False)
            Dim obj As JObject = JObject.Parse(JSON_Authors)
            ProgressBar_DwnLd.Value = 0 : ProgressBar_DwnLd.Minimum = 0
            ProgressBar_DwnLd.Maximum = obj.SelectToken("Authors").Count

            For Each JSON_Author As JToken In obj.SelectToken("Authors")
                Application.DoEvents()
                ProgressBar_DwnLd.Value += 1
                Dim My_Author_id As String = JSON_Author.SelectToken("Author").SelectToken("term_id").ToString
                Dim My_Author_name As String = JSON_Author.SelectToken("Author").SelectToken("name").ToString
                Dim My_Author_slug As String = JSON_Author.SelectToken("Author").SelectToken("slug").ToString
                Dim My_Author_profile_image_url As String = JSON_Author.SelectToken("Author").SelectToken("profile_image_url").ToString

                ' Unlike posts and tracks, every author in the feed is processed: existing ones
                ' get their image URL refreshed and new ones are inserted.
                If DoQuery("Authors", " Where term_id = " & Val(My_Author_id), Nothing, False) Then
                    ' Compares with the first row of DS's Authors table. On a change, the new URL
                    ' also goes into author_image of that author's posts, so stored posts match
                    ' the author record.
                    If DS.Tables("Authors").Rows(0).Item("profile_image_url") = My_Author_profile_image_url Then
                    Else
                        insertstring = "Update Authors SET profile_image_url ='" & Replace(My_Author_profile_image_url, "'", "''") & "'  Where term_id = " & Val(My_Author_id)
                        ExecuteQuery(insertstring)

                        insertstring = "Update Post SET author_image ='" & Replace(My_Author_profile_image_url, "'", "''") & "'  Where post_author = " & Val(My_Author_id)
                        ExecuteQuery(insertstring)
                    End If

                Else
                    insertstring = "insert into Authors (term_id,name,slug,profile_image_url) values "
                    insertstring = insertstring & "(" & Val(My_Author_id) & "," & "N'" & Replace(My_Author_name, "'", "''") & "'," & "N'" & Replace(My_Author_slug, "'", "''") & "','" & Replace(My_Author_profile_image_url, "'", "''") & "');"
                    ExecuteQuery(insertstring)
                End If
            Next
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Fill_SndLst_Database()
        Try
            Dim Track_ID As String, Track_name As String, Track_DwnURL As String, Track_Full_URL As String, Track_Description As String
            insertstring = Nothing
            ' Read once, when the field is still empty; a read that returns nothing fails the
            ' parse below.
            If JSON_Tracks_str = Nothing Then
                JSON_Tracks_str = readJSON("SndLst", False)
            End If
            Dim obj As JObject = JObject.Parse(JSON_Tracks_str)
            ProgressBar_DwnLd.Value = 0 : ProgressBar_DwnLd.Minimum = 0
            ProgressBar_DwnLd.Maximum = obj.SelectToken("Tracks").Count

            For Each Track As JToken In obj.SelectToken("Tracks")
                Application.DoEvents()
                ProgressBar_DwnLd.Value += 1
                Track_ID = Track.SelectToken("Track").SelectToken("ID").ToString
                Track_name = Track.SelectToken("Track").SelectToken("Name").ToString
                Track_DwnURL = Track.SelectToken("Track").SelectToken("DwnURL").ToString
                Track_Full_URL = Track.SelectToken("Track").SelectToken("Full_URL").ToString
                Track_Description = Track.SelectToken("Track").SelectToken("Description").ToString

                ' Same rule as quotes: the loop stops at the first track ID already stored, and
                ' tracks after it are skipped.
                If DoQuery("Tracks", " Where ID = " & Val(Track_ID), Nothing, False) Then
                    Exit For
                Else
                    insertstring = "insert into Tracks (ID,Name,DwnURL,Full_URL,Description) values "
                    insertstring = insertstring & "(" & Val(Track_ID) & "," & "N'" & Replace(Track_name, "'", "''") & "'," & "N'" & Replace(Track_DwnURL, "'", "''") & "'," & "N'" & Replace(Track_Full_URL.ToString, "'", "''") & "',N'" & Replace(Track_Description.ToString, "'", "''") & "');"
                    ExecuteQuery(insertstring)
                End If

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
