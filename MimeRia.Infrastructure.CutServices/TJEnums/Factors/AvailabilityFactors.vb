' Numbers thirteen factor categories from 1 to 13 in declaration order, and each member shares its
' name with an enum declared in this namespace.
Namespace TJEnums.Factors
    Public Enum AvailabilityFactors
        continent = 1
        callingProgram = 2
        userType = 3
        supplier = 4
        buildingCode = 5
        designMethodology = 6
        buildingClass = 7
        structuralSystem = 8
        memberType = 9
        productGroup = 10
        profile = 11
        serviceLevel = 12
        environmentalTreatment = 13
    End Enum

End Namespace
