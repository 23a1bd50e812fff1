' Values are explicit and there is no Flags attribute, so joist Or flushBeam gives 3, which is
' unnamed.
Namespace TJEnums.Factors
    Public Enum MemberType
        joist = 1
        flushBeam = 2
        dropBeam = 4
        column = 8
        rimBoard = 16
        blockingPanels = 18
        stud = 30
    End Enum
End Namespace
