''' <summary>
''' ProdOrderBase variant whose pProdOrderType is HundeggerBVX; GetInstance returns a new instance,
''' as the constructor is protected.
''' </summary>
Public Class HundeggerBVX
    Inherits ProdOrderBase

    Protected Sub New()
        MyBase.New()
        pProdOrderType = ProdOrderType.HundeggerBVX
    End Sub

    Public Shared Function GetInstance() As HundeggerBVX
        Return New HundeggerBVX
    End Function

End Class
