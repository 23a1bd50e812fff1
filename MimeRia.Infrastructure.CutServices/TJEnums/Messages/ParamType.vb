' Implicit values 0 to 9 in declaration order, so inserting a member shifts the value of every
' later member.
Namespace TJEnums.Messages
    Public Enum ParamType
        textParamType
        inch
        pound
        poundPerInch
        poundPerSquareInch
        poundInch
        slopePer12
        poundPerCubicInch
        scalar
        productLabel
    End Enum
End Namespace
