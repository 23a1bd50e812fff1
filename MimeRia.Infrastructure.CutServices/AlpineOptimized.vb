''' <summary>
''' ProdOrderBase variant whose pProdOrderType is AlpineOptimized; GetInstance returns a new
''' instance on each call.
''' </summary>
Public Class AlpineOptimized
    Inherits ProdOrderBase

    Protected Sub New()
        MyBase.New()
        pProdOrderType = ProdOrderType.AlpineOptimized
    End Sub

    Public Shared Function GetInstance() As AlpineOptimized
        Return New AlpineOptimized
    End Function

End Class
