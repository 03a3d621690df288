''' <summary>
''' Checks Main_Form's start-up: on a fresh profile it creates Quotes.sdf, imports the bundled feeds
''' and starts a ten-minute countdown. After a same-day import it stays off screen with only the
''' tray icon, judged through the X server since Visible is unreliable under Mono.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainLoadFillsTheProfileFromTheBundledFeedsAndStartsTheCountdown()
        Dim dir As String = Fresh()
        Forms.Main_Form.Show()
        Assert.True(IO.File.Exists(IO.Path.Combine(dir, "Quotes.sdf")))
        Assert.Equal(4L, Scalar("Select Count(*) AS V From Post"))
        Assert.Equal(2L, Scalar("Select Count(*) AS V From Authors"))
        Assert.Equal(2L, Scalar("Select Count(*) AS V From Tracks"))
        Assert.InRange((Shw_Msgdatetime - Date.Now).TotalMinutes, 9.9, 10)
        Assert.Equal(1.0, (Pausedatetime - Shw_Msgdatetime).TotalMinutes)
        Assert.True(Forms.Main_Form.Shw_Msgs_Tmr.Enabled)
    End Sub

    <Fact>
    Public Sub ALaterStartOnTheSameDayImportsNothingAndStartsHiddenInTheTray()
        Imported()
        Forms.Main_Form.Show()
        Assert.False(OnScreen(Forms.Main_Form))
        Assert.True(Docked(Forms.Main_Form.NotifyIcon1))
    End Sub

End Class
