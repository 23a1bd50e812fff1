' Abstract physical model. Subclasses parse a part's XML node in BuildPartGeometry and then return
' its label regions from GetLabelRegions, which PartModelBase.Init calls in that order.
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Library
Imports MagicMath.OSWFLib

Public MustInherit Class PhysicalModelBase
    Implements IPhysicalModel

#Region "     Public Methods     "

    Public MustOverride Sub BuildPartGeometry(ByRef MLnodeIter As XPath.XPathNodeIterator) Implements IPhysicalModel.BuildPartGeometry

    Public MustOverride Function GetLabelRegions() As ArrayList Implements IPhysicalModel.GetLabelRegions

    Public Sub New()
    End Sub

#End Region

End Class
