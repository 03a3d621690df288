''' <summary>
''' Closes itself on load and shows Quotes_Form embedded in Main_Form.
''' </summary>
Public Class Blank

    Private Sub Blank_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Close()
        Shw_Embd_Form(Quotes_Form, Main_Form)
    End Sub
End Class
