''' <summary>
''' Checks what a repeated import through Loading_Form adds to a profile's database. The import
''' stops at the first post or track already held. An empty tracks feed leaves the tracks table
''' empty while posts still load. Every author is rechecked, and a changed picture is copied into
''' that author's posts.
''' </summary>
Public Class ImportTests

    <Fact>
    Public Sub ImportStopsAtTheFirstPostAndTrackItAlreadyHolds()
        Imported()
        ' Post 4 comes back but post 2 does not, so the expected 1,3,4 shows the import stopping
        ' on reaching post 3; in the same way, track 2 stops it before track 1.
        ExecuteQuery("Delete From Post Where ID In (2, 4)")
        ExecuteQuery("Delete From Tracks Where ID = 1")
        Forms.Loading_Form.Show()
        Assert.Equal("1,3,4", Scalar("Select group_concat(ID) AS V From (Select ID From Post Order By ID)"))
        Assert.Equal("2", Scalar("Select group_concat(ID) AS V From Tracks").ToString())
    End Sub

    <Fact>
    Public Sub AnEmptyTracksFeedFailsItsImportAndAMissingFeedReadsAsNothingWithoutEndlessRetries()
        Dim dir = Fresh()
        Assert.Null(readJSON("settings", False))
        IO.File.WriteAllText(IO.Path.Combine(dir, "json_local", "SndLst.json"), "")
        AnswerNextMessageBox()
        Forms.Loading_Form.Show()
        Assert.Equal(4L, Scalar("Select Count(*) AS V From Post"))
        Assert.Equal(0L, Scalar("Select Count(*) AS V From Tracks"))
    End Sub

    <Fact>
    Public Sub ImportChecksEveryAuthorAndCarriesAChangedPictureIntoThatAuthorsPosts()
        Imported()
        ExecuteQuery("Delete From Authors Where term_id = 1")
        ExecuteQuery("Update Authors Set profile_image_url = 'old.jpg' Where term_id = 2")
        ExecuteQuery("Update Post Set author_image = 'old.jpg'")
        Forms.Loading_Form.Show()
        Assert.Equal(2L, Scalar("Select Count(*) AS V From Authors"))
        Assert.Equal("http://www.quotes-site.example/img/mohammad.jpg", Scalar("Select profile_image_url AS V From Authors Where term_id = 2"))
        Assert.Equal(2L, Scalar("Select Count(*) AS V From Post Where author_image Like '%mohammad.jpg'"))
        Assert.Equal(2L, Scalar("Select Count(*) AS V From Post Where author_image = 'old.jpg' And post_author = 1"))
    End Sub

End Class
