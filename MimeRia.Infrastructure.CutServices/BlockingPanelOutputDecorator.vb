' Decides whether a cut part is a blocking panel and, if so, routes it to the configured blocking
' panel location. One shared instance handles every call. It rereads the location and panel size
' on each call, so configuration changes take effect at once.
Imports System
Imports System.Xml.XPath
Imports MimeRia.Infrastructure
Imports MimeRia.Infrastructure.Commands
Imports MimeRia.Infrastructure.Library
Imports Infra = MimeRia.Infrastructure.Interface

Public Class BlockingPanelOutputDecorator

    Private bpLocation As String
    Private blockingPanelSize As Double

    Private Sub New()
    End Sub

    'turns the instantiation of this class into a singleton class
    Public Shared Function GetInstance() As BlockingPanelOutputDecorator
        ' The instance is created by NestedClass's shared constructor on first access, which the
        ' runtime runs once.
        Return MimeRia.Infrastructure.CutServices.BlockingPanelOutputDecorator.NestedClass.Instance
    End Function

    Public Sub decorate(ByVal recipeResults As RecipeResults, ByVal partXform As InvXform)
        bpLocation = CType(ConfigValueFacade.GetInstance.GetConfigValue(Infra.Constants.Configs.BlockingPanelLocation.Name).Value, [String])
        blockingPanelSize = BlockingPanelOptionUtil.GetBlockingPanelSize()
        'return if this piece is not a blocking panel
        If recipeResults.BlockingPanelNumber > 0 AndAlso _
                Math.Abs(partXform.Length - blockingPanelSize) < Double.Epsilon Then
            partXform.DestLocation = bpLocation
        End If
    End Sub

    Private Class NestedClass

        Shared Sub New()
            Instance = New BlockingPanelOutputDecorator()
        End Sub
        Friend Shared Instance As BlockingPanelOutputDecorator
    End Class

End Class
