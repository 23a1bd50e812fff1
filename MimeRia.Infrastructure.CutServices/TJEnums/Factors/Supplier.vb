' Single member valued 1, and the default 0 is unnamed.
Namespace TJEnums.Factors
    Public Enum Supplier
        distribution = 1
    End Enum
End Namespace
