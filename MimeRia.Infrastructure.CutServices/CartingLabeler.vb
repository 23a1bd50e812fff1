' Places carting labels on a part. The constructor reads the carting flex value and builds the
' collision-reconciler chain from the configured collision steps, then stores those, with the
' labeler and label kinds, in the base class fields. AddLabels takes the carting-label nodes from
' the work order iterator and hands them to the base IterateLabels with the CartLabel type.
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

Imports System.Xml.XPath

Public Class CartingLabeler : Inherits BoardLabelerBase
    Private Sub New()
        MyBase.pPlacementFlex = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CartLabelFlex.Name).Value
        MyBase.pCollisionReconciler = MimeRia.Infrastructure.CutServices.ReconcilerFactory.GetInstance().Build(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CartLabelCollisionSteps.Name).Value, "")
        MyBase.pRootConfigKey = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CartLabelFlex.Name)
        MyBase.pLabelerType = LabelerTypes.CartingLabeler
        MyBase.pLabelType = LabelTypes.CartLabel
    End Sub

    '-------------------------Shared Methods-------------------------------------------------------------
    Public Shared Function GetInstance() As CartingLabeler
        ' Each call builds a new instance and reads the configuration again.
        GetInstance = New CartingLabeler()
    End Function

    '------------------------Class Methods----------------------------------------------------------
    Public Overrides Sub AddLabels(ByRef partModel As IPartModel, ByRef MLnodeIter As System.Xml.XPath.XPathNodeIterator)
        IterateLabels(WorkOrderFacade.GetInstance().GetCartingLabelIterator(MLnodeIter), partModel, LabelTypes.CartLabel)
    End Sub

End Class
