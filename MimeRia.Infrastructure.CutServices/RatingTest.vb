''' <summary>
''' Declares an empty class with no attributes or members, so NUnit finds no tests here.
''' </summary>
Public Class RatingTest

End Class
