''' <summary>
''' Looks up one post's content by the numeric ID typed in TextBox1 and shows it in TextBox2.
''' </summary>
Public Class Favs_Form

    Private Sub Favs_Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim Post_Id As Integer
        ' Input that isn't a number is ignored.
        If Integer.TryParse(TextBox1.Text, Post_Id) Then
            TextBox2.Text = DoQuery("Post", " Where Id = " & Post_Id, "post_content", False)
        End If
    End Sub
End Class
