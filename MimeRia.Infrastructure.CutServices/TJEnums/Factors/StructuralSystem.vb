' floor, roof and wall are 1 to 3, and the default 0 has no name.
Namespace TJEnums.Factors
    Public Enum StructuralSystem
        floor = 1
        roof = 2
        wall = 3
    End Enum
End Namespace
