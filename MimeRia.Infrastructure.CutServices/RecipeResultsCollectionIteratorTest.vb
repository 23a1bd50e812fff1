' NUnit fixture holding only a constructor that calls the base one.
Imports NUnit.Framework

<TestFixture()> Public Class RecipeResultsCollectionIteratorTest

    Public Sub New()
        MyBase.New()
    End Sub

End Class
