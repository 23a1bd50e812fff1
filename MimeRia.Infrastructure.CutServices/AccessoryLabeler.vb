' Sets up the shared board-labeling base for accessory labels. The constructor reads the placement
' flex and a collision-step setting from configuration, builds the collision reconciler from that
' setting, and fixes the labeler and label types. AddLabels then hands the accessory-label
' iterator to the inherited placement loop.
Imports MimeRia.Infrastructure.Library

Public Class AccessoryLabeler
    Inherits BoardLabelerBase

    Private Sub New()

        pPlacementFlex = CType(ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.AccessoryLabelFlex.Name).Value, Double)
        pCollisionReconciler = ReconcilerFactory.GetInstance().Build(ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.AccessoryLabelCollisionSteps.Name).Value, "")
        pRootConfigKey = ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.AccessoryLabelFlex.Name)
        pLabelerType = LabelerTypes.AccessoryLabeler
        pLabelType = LabelTypes.AccessoryLabel

    End Sub

    Public Overloads Shared Function GetInstance() As AccessoryLabeler
        ' Each call returns a new labeler, so configuration is read again every time.
        Return New AccessoryLabeler
    End Function

    Public Overrides Sub AddLabels(ByRef partModel As IPartModel, ByRef MLnodeIter As System.Xml.XPath.XPathNodeIterator)
        Me.IterateLabels(WorkOrderFacade.GetInstance.GetAccessoryLabelIterator(MLnodeIter), partModel, LabelTypes.AccessoryLabel)

    End Sub
End Class
