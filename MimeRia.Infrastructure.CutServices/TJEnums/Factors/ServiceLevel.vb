' Levels are numbered 1 to 3 to match their name prefixes, and 0 is unnamed.
Namespace TJEnums.Factors
    Public Enum ServiceLevel
        SL1_DryUse = 1
        SL2_Moist = 2
        SL3_Wet = 3
    End Enum
End Namespace
