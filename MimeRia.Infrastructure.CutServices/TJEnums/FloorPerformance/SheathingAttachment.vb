' gluedAndNailed is 0, so an uninitialized value reads as gluedAndNailed.
Namespace TJEnums.FloorPerformance
    Public Enum SheathingAttachment
        gluedAndNailed = 0
        nailedOnly = 1
        noDecking = 2
        glueAndNailedFrameWorks = 3
    End Enum
End Namespace
