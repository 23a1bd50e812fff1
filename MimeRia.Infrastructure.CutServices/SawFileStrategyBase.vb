Option Strict On
Option Explicit On 

Public MustInherit Class SawFileStrategyBase
    Implements ISawFileStrategy


#Region " SHARED METHODS "
#End Region

#Region " METHODS IMPLEMENTED FROM THE ABSTRACT CLASSES "
    ''' <summary>
    ''' Order matters. UpdateLabeling takes the iterator ByRef, so any iterator it substitutes
    ''' is the one WriteFiles receives. Both thisBLIP and thisFormatter must be non-null.
    ''' </summary>
    Public Function Execute(ByRef thisBLIP As IBLIP, ByRef thisFormatter As ISawFileFormatter, ByVal recipeResultsCollection As Collection, ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator) As String Implements ISawFileStrategy.Execute
        ' update BLIP (labeling)
        thisBLIP.UpdateLabeling(WOnodeIter)
        ' build production file or single string to be inserted into the FX directory
        Return thisFormatter.WriteFiles(recipeResultsCollection, WOnodeIter)
    End Function
#End Region

#Region " IMPLEMENTATION "
#End Region
End Class
