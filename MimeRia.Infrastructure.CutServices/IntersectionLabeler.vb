' Places intersection labels on a part. The constructor loads the intersection-label flex and
' builds a reconciler chain from the intersection collision steps. AddLabels hands the work
' order's intersection-label nodes to the base IterateLabels, tagged IntersectionLabel.
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

Imports System.Xml.XPath

Public Class IntersectionLabeler : Inherits BoardLabelerBase

    Private Sub New()
        MyBase.pPlacementFlex = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.IntersectionLabelFlex.Name).Value
        ' The step list is handed to ReconcilerFactory.Build with an empty second argument, the
        ' same as in the hole and carting labelers.
        MyBase.pCollisionReconciler = MimeRia.Infrastructure.CutServices.ReconcilerFactory.GetInstance().Build(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.IntersectionLabelCollisionSteps.Name).Value, "")
        MyBase.pRootConfigKey = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.IntersectionLabelFlex.Name)
        MyBase.pLabelerType = LabelerTypes.IntersectionLabeler
        MyBase.pLabelType = LabelTypes.IntersectionLabel
    End Sub

    '-----------------Shared Methods------------------------------------------
    Public Shared Function GetInstance() As IntersectionLabeler

        GetInstance = New IntersectionLabeler()
    End Function

    '-----------------------Class Methods------------------------------------------------
    Public Overrides Sub AddLabels(ByRef partModel As IPartModel, ByRef MLnodeIter As System.Xml.XPath.XPathNodeIterator)
        IterateLabels(WorkOrderFacade.GetInstance().GetIntersectLabelIterator(MLnodeIter), partModel, LabelTypes.IntersectionLabel)
    End Sub

End Class
