' One member is 1 and the other is 2, and zero, the default, is unnamed.
Namespace TJEnums.Factors
    Public Enum DesignMethodology
        ASD = 1
        LSD = 2
    End Enum
End Namespace
