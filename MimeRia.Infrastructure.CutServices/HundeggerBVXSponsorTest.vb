' Empty placeholder class with no tests or fixture attribute.
Imports System.Security.Principal

Public Class HundeggerBVXSponsorTest

End Class
