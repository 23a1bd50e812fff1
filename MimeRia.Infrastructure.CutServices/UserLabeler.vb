' Places user member labels on a part. Each AddLabels call rebuilds the reconciler chain from the
' configured collision steps. It passes along the text of an alternate user member label when the
' part's first marking-operations element has one, so ReconcilerFactory can hand it to
' AlternateLabelStrategy. The user member labels are then iterated.
Imports System.Xml

Imports System.Xml.XPath
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

Public Class UserLabeler
    Inherits BoardLabelerBase

#Region "Constructors"

    ' constructor
    Private Sub New()
        pPlacementFlex = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.UserLabelFlex.Name).Value
        pRootConfigKey = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.UserLabelFlex.Name)
        pLabelerType = LabelerTypes.UserLabeler
        pLabelType = LabelTypes.UserLabel
    End Sub

    ' factory
    Public Shared Function GetInstance() As UserLabeler
        Return New UserLabeler
    End Function

#End Region

    Private _WOF As WorkOrderFacade = WorkOrderFacade.GetInstance

    Public Overrides Sub AddLabels(ByRef partModel As IPartModel, ByRef MLNodeIter As XPathNodeIterator)
        Dim configString As String = System.String.Empty
        Dim markingOperationsNodeList As XmlNodeList = WorkOrderFacade.GetInstance.GetXmlNodeListMarkingOperations(CType(MLNodeIter.Current, IHasXmlNode).GetNode())
        Dim nodeList As XmlNodeList = WorkOrderFacade.GetInstance.GetXmlNodeListAltUserMemberLabel(markingOperationsNodeList.Item(0))

        ' check to see if a user label was calculated with this part.
        ' if it was, get the alternate label steps from the config
        If nodeList.Count > 0 Then
            ' Only the first alternate label and its first text element are used; with none,
            ' configString stays empty.
            configString = WorkOrderFacade.GetInstance.GetXmlNodeListTextForLabel(nodeList.Item(0)).Item(0).InnerText
        End If

        ' Built per call rather than in the constructor because the alternate text differs from
        ' part to part.
        pCollisionReconciler = ReconcilerFactory.GetInstance.Build(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.UserLabelCollisionSteps.Name).Value, configString)
        IterateLabels(WorkOrderFacade.GetInstance.GetUserMemberLabelIterator(MLNodeIter), partModel, LabelTypes.UserLabel)
    End Sub

End Class
