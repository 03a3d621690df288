''' <summary>
''' Keeps a preview window on top, lets the user drag it by pressing anywhere on the form, and
''' closes it when the picture or exit label is clicked or Escape is pressed. Mouse down stores the
''' grab offset and sets a flag, each mouse move while the flag is set repositions the form, and
''' mouse up clears the flag. A FormAnimator is created on load and has its method set again on
''' closing.
''' </summary>
Public Class Preview_Form
    Private animator As FormAnimator
#Region "Moving Form"
    Private MouseIsDown As Boolean = False
    Private MouseIsDownLoc As Point
#End Region

    Public Sub New()
        InitializeComponent()
        ' The move handler has no Handles clause, so it is attached here. Without this line,
        ' dragging does nothing.
        AddHandler Me.MouseMove, AddressOf Preview_Form_MouseMove
    End Sub

#Region "Loading"
    Private Sub Preview_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.TopMost = True
            animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Blend, FormAnimator.AnimationDirection.Down, 200)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    Private Sub Preview_Form_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If MouseIsDown = True Then
            ' Subtracting the grab offset keeps the grabbed point under the cursor.
            Me.Location = Cursor.Position - New Point(MouseIsDownLoc.X, MouseIsDownLoc.Y)
            ' Top-most is set again on every drag step.
            Me.TopMost = True
        End If
    End Sub

    Private Sub Preview_Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' The grab offset is the cursor's distance from the form's corner.
        MouseIsDown = True
        ' For example, with the cursor at (500,300) and the form at (450,280), the offset is
        ' (50,20). A later cursor at (600,400) moves the form to (550,380).
        MouseIsDownLoc = New Point(Cursor.Position.X - Me.Location.X, Cursor.Position.Y - Me.Location.Y)
    End Sub

    Private Sub Preview_Form_MouseUp(sender As Object, e As Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MouseIsDown = False
    End Sub

    Private Sub Preview_Form_FormClosing(sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        animator.Method = FormAnimator.AnimationMethod.Blend
    End Sub

#Region "Hide & Show"

    ''' <summary>
    ''' This handler serves both controls, so clicking either one closes the form.
    ''' </summary>
    Private Sub Preview_PicBx_Click(sender As Object, e As System.EventArgs) Handles Preview_PicBx.Click, Exit_Lbl.Click
        Me.Close()
    End Sub

    Private Sub Preview_Form_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
#End Region

End Class
