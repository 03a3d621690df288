Public Class Colors
#Region "ColorsProparites"

#End Region
#Region "Methods"

#End Region
End Class
