' none is 0, so a default-initialized value reads as none, and the others run from 1 to 3.
Namespace TJEnums.FloorPerformance
    Public Enum CeilingType
        none = 0
        suspended = 1
        halfInchGypsum = 2
        fiveEightsInchGypsum = 3
    End Enum
End Namespace
