' The only member is 11, so the default value 0 of this enum has no name.
Namespace TJEnums.Factors
    Public Enum BuildingClass
        residential = 11
    End Enum
End Namespace
