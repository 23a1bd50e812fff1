' Base for part models. It takes a part's XML node, records its plot label as the part name and
' hands the geometry to a physical model from PhysicalModelFactory, keeping the label regions that
' model produces. Regions and PartName stay Nothing until Init has run.
Imports System.Xml.XPath

Public MustInherit Class PartModelBase
    Implements IPartModel

#Region "     Protected Variables     "

    Protected pMyPhysicalModel As IPhysicalModel
    Protected pMyLabelRegions As ArrayList
    Protected pMyPartName As String

#End Region

#Region "     Public Methods     "

    Public Sub New()
    End Sub

    Public ReadOnly Property Regions() As ArrayList Implements IPartModel.Regions
        Get
            Return pMyLabelRegions
        End Get
    End Property

    Public ReadOnly Property PartName() As String Implements IPartModel.PartName
        Get
            Return pMyPartName
        End Get
    End Property

    Public Overridable Overloads Sub Init(ByRef MLnodeIter As XPath.XPathNodeIterator) Implements IPartModel.Init

        ' The part name comes from the same iterator that the physical model parses next.
        pMyPartName = WorkOrderFacade.GetInstance.GetMLPlotLabel(MLnodeIter)
        '-----------------------------------------------------------------------------------------------------------------
        'Request Physical Model from Factory
        '-----------------------------------------------------------------------------------------------------------------
        pMyPhysicalModel = PhysicalModelFactory.GetInstance.GetModel
        '-----------------------------------------------------------------------------------------------------------------
        'Have Physical Model parse MLnode and prepare its label regions.
        '-----------------------------------------------------------------------------------------------------------------
        pMyPhysicalModel.BuildPartGeometry(MLnodeIter)
        ' Regions are requested only after BuildPartGeometry, because the model prepares them
        ' while parsing the node.
        pMyLabelRegions = pMyPhysicalModel.GetLabelRegions

    End Sub

#End Region

End Class
