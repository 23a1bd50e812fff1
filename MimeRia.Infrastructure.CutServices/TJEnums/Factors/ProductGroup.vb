' Explicit values 1, 2, 7, 8 and 9 with gaps, and 0, the default, is unnamed.
Namespace TJEnums.Factors
    Public Enum ProductGroup
        TJIJoist = 1
        microllamLVL = 2
        parallamPSL = 7
        timberStrandLSL = 8
        TJStrand = 9
    End Enum
End Namespace
