' Single member valued 1, and the default 0 is not a member.
Namespace TJEnums.Factors
    Public Enum Continent
        northAmerica = 1
    End Enum
End Namespace
