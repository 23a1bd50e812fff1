' Marks short drops as waste: a recipe result whose drop length is below the configured waste
' length gets that drop length as its waste length. The collection overload applies this to each
' item only when the base check passes, while the single-result overload applies it with no check.
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

Public Class RecipeResultsWasteLenDecorator
    Inherits RecipeResultsDecoratorBase

#Region "Static Instance"
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As RecipeResultsWasteLenDecorator
        Return New RecipeResultsWasteLenDecorator()
    End Function
#End Region

#Region "TemplateMethod"

    Public Function Decorate(ByRef recipeResultsCollection As Microsoft.VisualBasic.Collection) As Microsoft.VisualBasic.Collection

        If MyBase.VerifyCanDecorate(recipeResultsCollection) Then
            Dim i As Integer
            Dim rr As RecipeResults

            With recipeResultsCollection
                For i = 1 To .Count
                    rr = CType(.Item(i), RecipeResults)
                    ' A drop equal to the threshold is not waste, and results that are not changed
                    ' keep their prior waste length.
                    If rr.DropLen < CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.WasteLength.Name).Value) Then
                        rr.WasteLen = rr.DropLen
                    End If
                Next
            End With
        End If

        Return recipeResultsCollection
    End Function

    Public Sub Decorate(ByRef recipeResult As RecipeResults)
        If recipeResult.DropLen < CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.WasteLength.Name).Value) Then
            recipeResult.WasteLen = recipeResult.DropLen
        End If
    End Sub

#End Region

End Class
