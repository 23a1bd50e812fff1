' Single member valued 12, so a zero-initialized variable matches no member.
Namespace TJEnums.Factors
    Public Enum CallingProgram
        optiFrame = 12
    End Enum
End Namespace
