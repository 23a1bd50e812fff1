''' <summary>
''' ProdOrderBase variant whose pProdOrderType is AlpineLST; the constructor is protected, so
''' callers get a new instance from GetInstance.
''' </summary>
Public Class AlpineAutoMark
    Inherits ProdOrderBase

    Protected Sub New()
        MyBase.New()
        pProdOrderType = ProdOrderType.AlpineLST
    End Sub

    Public Shared Function GetInstance() As AlpineAutoMark
        Return New AlpineAutoMark
    End Function

End Class
