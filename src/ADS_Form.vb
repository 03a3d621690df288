Public Class ADS_Form
    Dim animator As FormAnimator
    Private MouseIsDown As Boolean = False
    Private MouseIsDownLoc As Point = New Point

    Private Sub ADS_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Track_ID As Object = DoQuery("Settings", " Where Name='Track_ID'", "Value", False)
            ' Doubling single quotes keeps the stored ID from ending the SQL string literal early.
            Dim Media As Object = DoQuery("Tracks", " Where ID='" & Replace(Track_ID, "'", "''") & "'", "DwnURL", False)
            ' Takes only the file name from the download URL. For example, ".../tracks/a.wav"
            ' gives "a.wav", which is then looked for under SND beside the executable.
            Dim Name As String = IO.Path.GetFileName(Media)
            Dim Dest As String = Application.StartupPath & "\SND\" & Name

            ' A missing sound file plays nothing, and the form is still placed and animated.
            If IO.File.Exists(Dest) Then My.Computer.Audio.Play(Dest, AudioPlayMode.Background)
            ' Places the form at the bottom-right of the working area, which excludes the taskbar,
            ' with a 5px margin. For example, a 1920x1040 area and a 320x170 form give (1595,
            ' 865). Manual keeps the designer's CenterScreen from moving it after Load.
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = New Drawing.Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5, Screen.
                    PrimaryScreen.WorkingArea.Height - Me.Height - 5)
            animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Roll,
FormAnimator.AnimationDirection.Left, 500)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ADS_Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' This sets the direction used by any later animation, so hiding rolls Right after showing
        ' rolled Left. A Load that failed early left no animator.
        If animator IsNot Nothing Then animator.Direction = FormAnimator.AnimationDirection.Right
    End Sub

    Private Sub ADS_Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Space Or e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Then
            Me.Close()
        End If
    End Sub

    Private Sub Exit_Lbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Lbl.Click
        Me.Close()
    End Sub

    Private Sub lnkGeneric_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim LinkLabel As LinkLabel = sender
        LinkLabel.Links(LinkLabel.Links.IndexOf(e.Link)).Visited = True
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub

    Private Sub ADS_Form_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If MouseIsDown = True Then
            ' Subtracting the grab offset keeps the grabbed point under the cursor. For example, a
            ' cursor at (900,500) with an offset of (40,10) moves the form to (860,490).
            Me.Location = Cursor.Position - New Point(MouseIsDownLoc.X, MouseIsDownLoc.Y)
            Me.TopMost = True
        End If
    End Sub

    Private Sub ADS_Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' The grab offset is the cursor's distance from the form's corner.
        MouseIsDown = True
        MouseIsDownLoc = New Point(Cursor.Position.X - Me.Location.X, Cursor.Position.Y - Me.Location.Y)
    End Sub

    Private Sub ADS_Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MouseIsDown = False
    End Sub

    Private Sub Details_Lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Details_Lbl.Click, Details_Pnl.Click
        If Not IsNothing(Details_Url) Then
            Details_Url = Replace(Details_Url, "http://", "")
            Process.Start("http://" & Trim(Details_Url))

        End If
        ' The URL is cleared after each click, so a later click opens nothing until it is set
        ' again.
        Details_Url = Nothing
    End Sub


End Class
