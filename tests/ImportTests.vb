Public Class ImportTests

    <Fact>
    Public Sub ImportStopsAtTheFirstPostAndTrackItAlreadyHolds()
        Imported()
        ExecuteQuery("Delete From Post Where ID In (2, 4)")
        ExecuteQuery("Delete From Tracks Where ID = 1")
        Forms.Loading_Form.Show()
        Assert.Equal("1,3,4", Scalar("Select group_concat(ID) AS V From (Select ID From Post Order By ID)"))
        Assert.Equal("2", Scalar("Select group_concat(ID) AS V From Tracks").ToString())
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

    <Fact>
    Public Sub TheTSqlThatTheProgramSendsRunsOnTheStandIn()
        Imported()
        ' DATEADD and GETDATE: the three posts of the last 30 days, counted as Fill_Quotes_Database does.
        Assert.Equal(3L, DoQuery("Post", " Select Count(Id) AS Count_Id From Post Where post_date >  DATEADD(d,  " & (Date.Parse("2026-11-10") - Date.Now).Days & ",GETDATE()) and Fav is null ", "Count_Id", True))
        ' TOP 1 with ORDER BY, and a quote inside a literal that holds SQL words.
        Assert.Equal(4L, DoQuery("Post", " Select  TOP 1 * From Post Order By post_date DESC", "ID", True))
        Assert.True(ExecuteQuery("Update Post Set post_content = N'TOP 5 GETDATE() it''s' Where ID = 1"))
        Assert.Equal("TOP 5 GETDATE() it's", Scalar("Select post_content AS V From Post Where ID = 1"))
    End Sub

End Class
