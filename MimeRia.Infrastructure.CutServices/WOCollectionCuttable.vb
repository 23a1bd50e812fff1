''' <summary>
''' Work-order collection strategy for cuttable stock that returns the collection it is given
''' unchanged; one shared instance is created through the nested class on the first call to
''' GetInstance.
''' </summary>
Public Class WOCollectionCuttable
    Inherits WOCollectionStrategy

#Region "Singleton Pattern"

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As WOCollectionCuttable
        Return NestedInstance.INSTANCE
    End Function

    Private Class NestedInstance
        Shared Sub New()
        End Sub
        Friend Shared ReadOnly INSTANCE As New WOCollectionCuttable
    End Class

#End Region

    'no special preprocessing required, collection returned as-is.
    Public Overrides Function GetWOCollection(ByVal woCollection As Microsoft.VisualBasic.Collection) As Microsoft.VisualBasic.Collection
        Return woCollection
    End Function
End Class
