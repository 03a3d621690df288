''' <summary>
''' Raises the main form's handlers directly with set cursor positions, checking that dragging the
''' header panel moves the window only while the button is down, and that hiding to the tray and
''' restoring through each tray menu item keeps the countdown time.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub TheBorderlessWindowsAreDraggedByTheirPanels()
        Imported()
        Dim main = Forms.Main_Form
        main.Show()
        main.Location = New Point(100, 100)
        Cursor.Position = New Point(200, 120)
        Raise(main.Header_Pnl, "OnMouseDown", LeftClick)
        Cursor.Position = New Point(260, 160)
        Raise(main.Header_Pnl, "OnMouseMove", LeftClick)
        ' The cursor moved 60 right and 40 down from where the press began, so the window moves
        ' from 100,100 to 160,140.
        Assert.Equal(New Point(160, 140), main.Location)
        Raise(main.Header_Pnl, "OnMouseUp", LeftClick)
        Cursor.Position = New Point(300, 300)
        Raise(main.Header_Pnl, "OnMouseMove", LeftClick)
        ' After the release, further movement leaves the window where it was.
        Assert.Equal(New Point(160, 140), main.Location)
    End Sub

    <Fact>
    Public Sub ExitHidesTheWindowToTheTrayAndTrayItemsBringItBackWithoutRestartingTheCountdown()
        Imported()
        Dim main = Forms.Main_Form
        main.Show()
        ' As if the countdown had run for half a minute.
        Shw_Msgdatetime = Shw_Msgdatetime.AddSeconds(-30)
        Dim due = Shw_Msgdatetime
        For Each item In {main.Authors_Menu, main.Fav, main.Settings}
            Raise(main.Exit_Lbl, "OnClick")
            Assert.False(OnScreen(main))
            Assert.True(Docked(main.NotifyIcon1))
            ' A pop-up's queries replace DS while the view stays embedded.
            Scalar("Select Count(*) AS V From Post")
            Raise(main.NotifyIcon1, "OnMouseDown", LeftClick)
            Assert.True(main.ContextMenuStrip1.Visible)
            main.ContextMenuStrip1.Close()
            Raise(item, "OnClick")
            Assert.True(OnScreen(main))
        Next
        Raise(main.Exit_Lbl, "OnClick")
        Assert.False(OnScreen(main))
        ' The time was captured before the loop, so three hide-and-restore rounds and a last hide
        ' must not have reset it.
        Assert.Equal(due, Shw_Msgdatetime)
        Assert.Equal(2, Forms.Settings_Form.Authors_ChkLst.Items.Count)
    End Sub

End Class
