''' <summary>
''' Shows a web page inside Main_Form's Main_Pnl; Main_Form sets Web_WebBrw's address.
''' </summary>
Public Class Web_Form

End Class
