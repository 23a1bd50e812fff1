' none is 10 rather than 0, so an uninitialized value is unnamed instead of being none.
Namespace TJEnums.Factors
    Public Enum EnvironmentalTreatment
        none = 10
        wolmanized = 1
        copperNaptha = 4
        penta = 6
        hiClearPT = 8
        tribII = 9
        K8 = 13
    End Enum
End Namespace
