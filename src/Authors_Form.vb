''' <summary>
''' Builds a grid of author pictures with names from the Authors table that DoQuery loads into DS,
''' and a click on a picture filters quotes by that author. Authors_Count runs that query when the
''' form is constructed and sizes the field arrays. Load then fills one slot per row and adds each
''' picture and name label to the form. A click finds the picture's slot, reads the matching term_id
''' into Quotes_Query and shows Quotes_Form inside Main_Form.
''' </summary>
Public Class Authors_Form
    ''' <summary>
    ''' A VB array bound is the top index, so each array has one slot more than there are rows.
    ''' </summary>
    Dim Authors_PicBx(Authors_Count()) As PictureBox
    Dim Authors_Name(Authors_Count()) As Label
    Dim Authors_Slug(Authors_Count()) As Label
    Dim Authors_ID(Authors_Count()) As Label

    Private Sub Authors_Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time Main_Form makes its window anew, when DS may hold
        ' another query's tables: the boxes are built once.
        Static Loaded As Boolean
        If Loaded Then Exit Sub
        Loaded = True
        Generate_New_Author_Box()
    End Sub

    Function Authors_Count()
        DoQuery("Authors", Nothing, Nothing, False)
        Return DS.Tables("Authors").Rows.Count
    End Function

    Private Sub Generate_New_Author_Box()
        Dim C = 0
        Dim R = 0
        Dim i = 0
        For Each item In DS.Tables("Authors").Rows
            Dim Thumb_Left As Integer
            Authors_PicBx(i) = New PictureBox
            Authors_Name(i) = New Label
            Authors_Slug(i) = New Label
            Authors_ID(i) = New Label
            Authors_PicBx(i).ImageLocation = item.item("profile_image_url")
            Authors_Name(i).Text = item.item("name")
            Authors_Slug(i).Text = item.item("slug")
            Authors_ID(i).Text = item.item("term_id")
            Authors_PicBx(i).Cursor = Cursors.Hand
            Authors_Name(i).ForeColor = Color.FromArgb(68, 68, 68)
            Authors_PicBx(i).Size = New Size(50, 50)
            Authors_Name(i).Size = New Size(65, 50)
            Authors_Slug(i).Size = New Size(75, 50)
            ' Columns sit 90 pixels apart after a 20-pixel margin, so column 0 puts its picture at
            ' x 55 and column 1 puts it at x 145.
            Thumb_Left = C * 90 + 20
            Authors_PicBx(i).Location = New Point(Thumb_Left + 35, R * Authors_PicBx(i).Size.Height + 20)
            Authors_Name(i).Location = New Point(Thumb_Left + 25, R * Authors_PicBx(i).Size.Height + 70)
            Authors_Slug(i).Location = New Point(Thumb_Left, R * Authors_Name(i).Size.Height + 60)
            Authors_Name(i).TextAlign = ContentAlignment.TopCenter
            C += 1
            ' With a 300-pixel client width, C reaches 3 after the third box and 350 exceeds 300,
            ' so three boxes fit in each row.
            If C * 100 + Authors_PicBx(i).Size.Width > Me.ClientSize.Width Then
                C = 0
                R += 1.5
            End If

            Me.Controls.Add(Authors_PicBx(i))
            Me.Controls.Add(Authors_Name(i))
            AddHandler Authors_PicBx(i).Click, AddressOf Authors_PicBx_Click
            i += 1
        Next
    End Sub

    Private Sub Authors_PicBx_Click(sender As System.Object, e As System.EventArgs)
        ' The picture's slot index also selects its author's term_id label.
        Dim i As Integer = Array.IndexOf(Authors_PicBx, CType(sender, PictureBox))
        Dim id As String
        id = Authors_ID(i).Text
        Quotes_Query = " And post_author=" & id
        Shw_Embd_Form(Quotes_Form, Main_Form)
    End Sub
End Class
