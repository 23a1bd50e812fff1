' dealer is 1 and professional is 6, and 0 and the values between are unnamed.
Namespace TJEnums.Factors
    Public Enum UserType
        dealer = 1
        professional = 6
    End Enum
End Namespace
