''' <summary>
''' Class with only a base-calling constructor and, unlike the other test classes, no TestFixture
''' attribute.
''' </summary>
Public Class RecipeSelectorTest

    Public Sub New()
        MyBase.New()
    End Sub

End Class
