' Places plot labels on a part: the constructor reads the placement flex and the comma-separated
' reconciler steps from configuration, and AddLabels feeds the work order's plot member labels to
' the base class's IterateLabels.
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

Public Class PlotLabeler

    Inherits BoardLabelerBase

    '------------------------------------------------------
    '-
    '-   User Template Method
    '-
    '------------------------------------------------------

    ' constructor
    Private Sub New()
        pPlacementFlex = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PlotLabelFlex.Name).Value
        ' The reconciler chain is built once per instance, so a changed config applies from the
        ' next GetInstance.
        pCollisionReconciler = ReconcilerFactory.GetInstance.Build(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PlotLabelCollisionSteps.Name).Value)
        pRootConfigKey = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PlotLabelFlex.Name)
        pLabelerType = LabelerTypes.PlotLabeler
        pLabelType = LabelTypes.PlotLabel
    End Sub

    ' factory
    Public Shared Function GetInstance() As PlotLabeler
        Return New PlotLabeler
    End Function

    Public Overrides Sub AddLabels(ByRef partModel As IPartModel, ByRef MLNodeIter As System.Xml.XPath.XPathNodeIterator)
        IterateLabels(WorkOrderFacade.GetInstance.GetPlotMemberLabelIterator(MLNodeIter), partModel, LabelTypes.PlotLabel)
    End Sub

End Class
