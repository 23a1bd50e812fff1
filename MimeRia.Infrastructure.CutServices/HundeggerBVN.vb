''' <summary>
''' ProdOrderBase variant whose pProdOrderType is HundeggerBVN; the constructor is public, and
''' GetInstance also returns a new instance.
''' </summary>
Public Class HundeggerBVN
    Inherits ProdOrderBase

    Public Sub New()
        MyBase.New()
        pProdOrderType = ProdOrderType.HundeggerBVN
    End Sub

    Public Shared Function GetInstance() As HundeggerBVN
        Return New HundeggerBVN
    End Function

End Class
