' Places hole labels on a part. The constructor takes the placement flex and the
' collision-reconciler chain from the hole-label settings and also keeps the flex setting object
' as the root config key. AddLabels passes the work order's hole-label nodes to the base
' IterateLabels as HoleLabel labels.
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

Imports System.Xml.XPath

Public Class HoleLabeler : Inherits BoardLabelerBase
    Private Sub New()
        MyBase.pPlacementFlex = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.HoleLabelFlex.Name).Value
        MyBase.pCollisionReconciler = MimeRia.Infrastructure.CutServices.ReconcilerFactory.GetInstance().Build(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.HoleLabelCollisionSteps.Name).Value, "")
        MyBase.pRootConfigKey = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.HoleLabelFlex.Name)
        MyBase.pLabelerType = LabelerTypes.HoleLabeler
        MyBase.pLabelType = LabelTypes.HoleLabel
    End Sub

    '------------------Shared Methods-----------------------------------
    Public Shared Function GetInstance() As HoleLabeler
        ' Every call returns a fresh labeler built from the current settings.
        GetInstance = New HoleLabeler()
    End Function

    '------------------Class Methods------------------
    Public Overrides Sub AddLabels(ByRef partModel As IPartModel, ByRef MLnodeIter As System.Xml.XPath.XPathNodeIterator)

        IterateLabels(WorkOrderFacade.GetInstance().GetHoleLabelIterator(MLnodeIter), partModel, LabelTypes.HoleLabel)

    End Sub


End Class
