''' <summary>
''' Each subclass decides how a work order collection is prepared for its kind of inventory before
''' cutting.
''' </summary>
Public MustInherit Class WOCollectionStrategy
    ''' <summary>
    ''' Child classes return cuttable or non-cuttable wo collections
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetWOCollection(ByVal woCollection As Microsoft.VisualBasic.Collection) As Microsoft.VisualBasic.Collection
End Class
