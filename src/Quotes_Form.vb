' Shows up to 100 posts from the Post table as stacked rows of controls: author picture, name,
' read-only text, favourite icon and, for photos and videos, a thumbnail. Field initialisation
' runs the query through posts_Count before Load, which fixes the array sizes. Load then builds
' one row per record in DS's Post table and keeps that row's controls at the same index in every
' parallel array. Click handlers find that index with Array.IndexOf on the clicked control's array
' and read the row's other controls there. Favourite clicks write Fav and FavDate to the database,
' and thumbnail clicks open Preview_Form.
Imports Newtonsoft.Json.Linq
Imports System.Text.RegularExpressions
Public Class Quotes_Form
    ''' <summary>
    ''' Runs during construction, before Load, so DS's Post table is filled when
    ''' Generate_New_Quotes_Box reads it. For N rows each array gets N+1 slots, because row controls
    ''' use indexes 1 to N and slot 0 stays empty. If counting fails the value is 0 and each array
    ''' keeps one slot.
    ''' </summary>
    Dim Counts As Double = posts_Count()
    Dim author_image_PicBx(0 To Counts) As PictureBox
    Dim Fav_PicBx(0 To Counts) As PictureBox
    Dim Special_PicBx(0 To Counts) As PictureBox
    Dim Specials(0 To Counts) As Label
    Dim author_name(0 To Counts) As Label
    Dim Post_Type(0 To Counts) As Label
    Dim post_content(0 To Counts) As TextBox
    Dim post_ID(0 To Counts) As Label
    Dim Fav_tiny(0 To Counts) As Label
    Dim Authors_ID(0 To Counts) As Label
    Public New_Fav = False
    Public special As Object
    Public Vid As Object
    Public Prv_ImageLocation As String = Nothing

    Private Sub Quotes_Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time Main_Form makes its window anew, when DS may hold
        ' another query's tables: the boxes are built once.
        Static Loaded As Boolean
        If Loaded Then Exit Sub
        Loaded = True
        Generate_New_Quotes_Box()
    End Sub

    ''' <summary>
    ''' Returns the Post row count after Prepare_Posts runs. Only when that throws, as when DS has
    ''' no Post table, does it show the error, call Dwnld_Json(True, True) and return Nothing, which
    ''' becomes 0 in Counts.
    ''' </summary>
    Private Function posts_Count()
        Try
            Prepare_Posts(Nothing)
            Return DS.Tables("Post").Rows.Count
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dwnld_Json(True, True)
        Return Nothing
    End Function

    Private Sub Prepare_Posts(Optional andQuery As String = Nothing)
        Try
            Dim orderBy = Nothing
            If Len(Quotes_Query) > 0 Then
                ' Fav is tested before Seen, so a filter holding both words sorts by FavDate. With
                ' neither word, or no filter, no Order By is added.
                If Quotes_Query.contains("Fav") Then
                    orderBy = " Order By FavDate DESC"
                ElseIf Quotes_Query.contains("Seen") Then
                    orderBy = " Order By SeenDate DESC"
                End If
            End If
            ' Quotes_Query and andQuery are appended as raw SQL after the ID test, so each must
            ' start with a connective such as AND; a Nothing part adds nothing. TOP (100) caps the
            ' list at 100 posts.
            DoQuery("Post", " Select TOP (100) *  From Post Where ID IS NOT NULL " & Quotes_Query & andQuery & orderBy, Nothing, True)
            ' Cleared so the filter serves this one query; the next form opens on all posts unless
            ' Quotes_Query is set again.
            Quotes_Query = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds each row with i from 1, matching the arrays' used slots. All_Height is 30 + 80 + 20 =
    ''' 130, and My_Top grows by 1.4 per row, so rows start 182 pixels apart. For example, the third
    ''' row (My_Top 2.8) has its name at 379, its picture at 404 and its text at 414.
    ''' </summary>
    Private Sub Generate_New_Quotes_Box()
        Dim My_Top As Double = 0
        Dim i = 1
        Dim All_Height = Nothing
        For Each row In DS.Tables("Post").rows
            author_image_PicBx(i) = New PictureBox
            Fav_PicBx(i) = New PictureBox
            Special_PicBx(i) = New PictureBox
            author_name(i) = New Label
            post_content(i) = New TextBox
            Authors_ID(i) = New Label
            Specials(i) = New Label
            post_content(i).ReadOnly = True
            post_content(i).Multiline = True
            post_content(i).ScrollBars = ScrollBars.Vertical
            post_content(i).WordWrap = True
            post_ID(i) = New Label
            Fav_tiny(i) = New Label
            Post_Type(i) = New Label


            author_name(i).Size = New Size(250, 30)
            post_content(i).Size = New Size(500, 80)
            author_image_PicBx(i).Size = New Size(50, 50)
            Fav_PicBx(i).Size = New Size(18, 18)
            post_content(i).Text = row.item("post_content").ToString
            Authors_ID(i).Text = row.item("post_author").ToString
            All_Height = author_name(i).size.height + post_content(i).size.height + 20
            author_image_PicBx(i).ImageLocation = row.item("author_image").ToString
            author_image_PicBx(i).Name = "author_image" & i.ToString

            author_image_PicBx(i).Location = New Point(30, My_Top * All_Height + 40)

            ' The post's ID is kept in the label's Name, not its Text, and Fav_Click reads it from
            ' there.
            post_ID(i).Name = row.item("ID").ToString
            Fav_tiny(i).Text = row.item("Fav").ToString
            author_name(i).Text = row.item("author_name").ToString
            author_name(i).Font = New Font("Traditional Arabic", 14, FontStyle.Bold)
            author_name(i).ForeColor = General_Title_Lbl_Fore_Color
            author_name(i).Location = New Point(90, My_Top * All_Height + 15)
            post_content(i).Font = New Font("Traditional Arabic", 16, FontStyle.Bold)
            post_content(i).ForeColor = General_Content_Lbl_Fore_Color
            post_content(i).Location = New Point(90, My_Top * All_Height + 50)

            Post_Type(i).Text = row.item("type").ToString
            Specials(i).Text = row.item("special").ToString
            ' After the loop this holds the last row's special text; Special_PicBx_MouseClick sets
            ' it again for the clicked post.
            special = Specials(i).Text
            Select Case Post_Type(i).Text
                Case "photo"
                    Special_PicBx(i).Visible = True
                    Special_PicBx(i).ImageLocation = row.item("special").ToString
                    Special_PicBx(i).Size = New Size(80, 80)
                    ' Placed from the form's width at build time, 150 pixels from the right edge.
                    ' The text box narrows to 435 so it ends before the thumbnail.
                    Special_PicBx(i).Location = New Point(Width - 150, My_Top * All_Height + 50)
                    Special_PicBx(i).SizeMode = PictureBoxSizeMode.StretchImage
                    Special_PicBx(i).Anchor = AnchorStyles.Top
                    post_content(i).Size = New Size(435, 80)
                    Special_PicBx(i).Cursor = Cursors.Hand
                Case "video"
                    If special.Contains("youtube") Then
                        ' The group takes word characters and hyphens after "v=", so the id stops
                        ' at "&". With no "v=" in the link, Vid is empty.
                        Vid = Regex.Match(special, "v=([\w-]+)").Groups(1).Value
                        Special_PicBx(i).Visible = True
                        Special_PicBx(i).ImageLocation = "http://img.youtube.com/vi/" & Vid & "/default.jpg"
                        Special_PicBx(i).Size = New Size(80, 80)
                        Special_PicBx(i).Location = New Point(Width - 150, My_Top * All_Height + 50)
                        Special_PicBx(i).SizeMode = PictureBoxSizeMode.StretchImage
                        Special_PicBx(i).Anchor = AnchorStyles.Top
                        post_content(i).Size = New Size(435, 80)

                        Special_PicBx(i).Cursor = Cursors.Hand

                    ElseIf special.contains("vimeo") Then
                        ' The Vimeo oEmbed reply supplies the thumbnail_url used here; the same
                        ' request is made again when the thumbnail is clicked.
                        Dim _Url = "http://vimeo.com/api/oembed.json?url=" & special
                        Dim _Json = readWEBJSON(_Url)
                        Dim jSon As JObject = JObject.Parse(_Json)
                        Vid = jSon.SelectToken("video_id")
                        Special_PicBx(i).Visible = True
                        Special_PicBx(i).ImageLocation = jSon.SelectToken("thumbnail_url")
                        Special_PicBx(i).Size = New Size(80, 80)
                        Special_PicBx(i).Location = New Point(Width - 150, My_Top * All_Height + 50)
                        Special_PicBx(i).SizeMode = PictureBoxSizeMode.StretchImage
                        Special_PicBx(i).Anchor = AnchorStyles.Top
                        post_content(i).Size = New Size(435, 80)

                        Special_PicBx(i).Cursor = Cursors.Hand

                    End If


            End Select

            ' A Fav value of 1 marks a favourite and gets the hover icon; any other value,
            ' including an empty field, gets the plain one.
            If Fav_tiny(i).Text = "1" Then
                Fav_PicBx(i).ImageLocation = Application.StartupPath & "\IMG\fav_hover.gif"
            Else
                Fav_PicBx(i).ImageLocation = Application.StartupPath & "\IMG\fav.gif"
            End If

            Fav_PicBx(i).Location = New Point(Width - 60, My_Top * All_Height + 20)


            My_Top += 1.4

            Me.Controls.Add(author_image_PicBx(i))

            Me.Controls.Add(author_name(i))

            Me.Controls.Add(post_content(i))
            Me.Controls.Add(Fav_PicBx(i))
            Me.Controls.Add(Special_PicBx(i))

            ' All rows share these handlers, and each handler finds its row from the sender.
            AddHandler Fav_PicBx(i).MouseUp, AddressOf Fav_Click
            AddHandler post_content(i).MouseUp, AddressOf post_content_Click
            AddHandler Special_PicBx(i).MouseClick, AddressOf Special_PicBx_MouseClick
            AddHandler author_image_PicBx(i).MouseClick, AddressOf Author_Pic_Click

            i += 1
        Next
    End Sub

    Private Sub Fav_Click(sender As Object, e As MouseEventArgs)
        ' Set on any mouse-up over a favourite icon, before the button or the ID is checked;
        ' nothing in this class resets it.
        New_Fav = True
        Dim Clicked_PicBx As PictureBox = sender
        Dim Index = Array.IndexOf(Fav_PicBx, Clicked_PicBx)
        Dim Fav_Post_ID = post_ID(Index).Name
        Dim Fav_Post_Num As Long
        ' The ID must parse as a Long, so only a number is placed into the SQL below.
        If Not Long.TryParse(Fav_Post_ID, Fav_Post_Num) Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only the left button toggles. When DoQuery returns True for the row with Fav = 1,
            ' the post is set to 0 and shows the plain icon; otherwise it is set to 1 and shows
            ' the hover icon. The icon changes only if Update_Fav succeeds.
            If DoQuery("Post", " Where ID=" & Fav_Post_Num.ToString(Globalization.CultureInfo.InvariantCulture) & " AND Fav= 1", Nothing, False) Then

                If Update_Fav(Fav_Post_ID, 0) Then Clicked_PicBx.ImageLocation = Application.StartupPath & "\IMG\fav.gif"
            Else
                If Update_Fav(Fav_Post_ID, 1) Then Clicked_PicBx.ImageLocation = Application.StartupPath & "\IMG\fav_hover.gif"
            End If
        End If
    End Sub

    Private Sub Author_Pic_Click(sender As Object, e As MouseEventArgs)
        Dim Index = Array.IndexOf(author_image_PicBx, CType(sender, PictureBox))
        Dim Author_ID = Authors_ID(Index).Text
    End Sub

    ''' <summary>
    ''' Parses the untyped ID as a Long and returns False if that fails. Fav is written as passed
    ''' (callers give 0 or 1). FavDate gets SQL Server's GETDATE(), which Prepare_Posts sorts on for
    ''' Fav filters. Returns whether ExecuteQuery succeeded.
    ''' </summary>
    Private Function Update_Fav(ID, Fav)
        Dim Post_ID As Long
        If Not Long.TryParse(Convert.ToString(ID), Post_ID) Then
            Return False
        End If
        If ExecuteQuery("update Post Set Fav=" & Fav & " , FavDate=GETDATE() Where ID=" & Post_ID.ToString(Globalization.CultureInfo.InvariantCulture)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Quotes_Form_FormClosing(sender As System.Object, e As System.EventArgs) Handles MyBase.FormClosing
        ' Clears any filter set for this form so it cannot carry over to the next opening.
        Quotes_Query = Nothing
    End Sub

    ''' <summary>
    ''' Clicking the same thumbnail twice closes the preview instead of reopening it.
    ''' </summary>
    Private Sub Special_PicBx_MouseClick(sender As System.Object, e As System.EventArgs)
        Dim Clicked_ImageLocation As String = (CType(sender, System.Windows.Forms.PictureBox)).ImageLocation
        ' Cleared before any branch, so the previous photo is not left in the preview.
        Preview_Form.Preview_PicBx.ImageLocation = Nothing
        ' Any open preview is closed first, so only one shows at a time. With none open, as after
        ' Escape or its X, the click opens the preview.
        If Preview_Form.Visible = True Then
            Preview_Form.Close()
        Else
            Me.Prv_ImageLocation = Nothing
        End If
        ' Example: if photo A is open and clicked again, the preview closes, Prv_ImageLocation
        ' still equals A, so it is reset and nothing reopens. If photo B is clicked while A shows,
        ' A closes, B differs and B opens. Only the photo case records Prv_ImageLocation, so a
        ' second click on a video thumbnail closes and reopens its preview.
        If Clicked_ImageLocation = Me.Prv_ImageLocation Then
            Me.Prv_ImageLocation = Nothing

        Else
            Preview_Form.StartPosition = FormStartPosition.CenterParent
            Preview_Form.Visible = True
            ' Index locates the row in the parallel arrays, giving the post's text, type and
            ' special field.
            Dim Index = Array.IndexOf(Special_PicBx, CType(sender, PictureBox))
            Preview_Form.Preview_TxtBx.Text = post_content(Index).Text

            special = Specials(Index).Text
            Select Case Post_Type(Index).Text
                Case "photo"
                    Preview_Form.Preview_PicBx.Visible = True
                    Preview_Form.Preview_PicBx.ImageLocation = Clicked_ImageLocation
                    Preview_Form.Preview_PicBx.SizeMode = PictureBoxSizeMode.StretchImage
                    Me.Prv_ImageLocation = Clicked_ImageLocation

                Case "video"
                    If special.Contains("youtube") Then
                        ' Same id extraction as the thumbnail, here feeding the player's Movie
                        ' address.
                        Vid = Regex.Match(special, "v=([\w-]+)").Groups(1).Value
                        Preview_Form.Video_ShkWav.Visible = True
                        Preview_Form.Video_ShkWav.Movie = "http://youtube.com/v/" & Vid


                    ElseIf special.Contains("vimeo") Then
                        Dim _Url = "http://vimeo.com/api/oembed.json?url=" & special
                        Dim _Json = readWEBJSON(_Url)
                        Dim jSon As JObject = JObject.Parse(_Json)

                        ' The oEmbed request is repeated to get video_id for the player address.
                        Vid = jSon.SelectToken("video_id")
                        Preview_Form.Video_ShkWav.Visible = True
                        Preview_Form.Video_ShkWav.Movie = "http://vimeo.com/moogaloop.swf?clip_id=" & Vid

                    End If
            End Select

        End If
    End Sub

    Private Sub Quotes_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Closing here leaves Prv_ImageLocation set. The next thumbnail click resets it
            ' because the preview is no longer visible.
            If Preview_Form.Visible Then
                Preview_Form.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the clicked post's whole text, copies it and gives its box a sunken border. Nothing
    ''' in this class sets the border back, so it marks the posts already copied.
    ''' </summary>
    Private Sub post_content_Click(sender As Object, e As MouseEventArgs)
        Dim post_content As TextBox = sender
        post_content.SelectAll()
        ' Clipboard.SetText rejects an empty string, so a post with no text copies nothing.
        If post_content.Text = "" Then Exit Sub
        Clipboard.SetText(post_content.Text)
        post_content.BorderStyle = BorderStyle.Fixed3D

    End Sub
End Class
