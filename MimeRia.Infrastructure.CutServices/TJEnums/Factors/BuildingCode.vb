' Two members with explicit values 5 and 8, and the default 0 is unnamed.
Namespace TJEnums.Factors
    Public Enum BuildingCode
        IBC = 5
        NBCC = 8
    End Enum
End Namespace
