' none is 0 and therefore the default, and the other members run from 1 to 3.
Namespace TJEnums.FloorPerformance
    Public Enum StrappingType
        none = 0
        flat1x4 = 1
        flat2x4 = 2
        strongBack = 3
    End Enum
End Namespace
