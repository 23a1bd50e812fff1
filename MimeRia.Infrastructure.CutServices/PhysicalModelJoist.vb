''' <summary>
''' Joist physical model whose BuildPartGeometry does nothing and whose GetLabelRegions returns
''' Nothing.
''' </summary>
Public Class PhysicalModelJoist
    Inherits PhysicalModelBase

#Region "     Public Methods     "

    Public Overrides Function GetLabelRegions() As ArrayList

        Return Nothing

    End Function

    Public Overrides Sub BuildPartGeometry(ByRef MLnodeIter As XPath.XPathNodeIterator)

    End Sub

#End Region

End Class
