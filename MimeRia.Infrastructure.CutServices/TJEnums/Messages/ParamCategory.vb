' Implicit values 0 to 2 in declaration order, so reordering members changes their numbers.
Namespace TJEnums.Messages
    Public Enum ParamCategory
        textParamCategory
        unitOfMeasure
        labelParamCategory
    End Enum
End Namespace
