''' <summary>
''' Empty placeholder class with no tests or fixture attribute.
''' </summary>
Public Class FruitCakeSponsorTest

End Class
