''' <summary>
''' Declares a public class with no members; both its regions are empty.
''' </summary>
Public Class Colors
#Region "ColorsProperties"

#End Region
#Region "Methods"

#End Region
End Class
