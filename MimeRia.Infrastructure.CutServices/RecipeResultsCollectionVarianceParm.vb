' Reads the math variance setting once, converts it from millimeters to the recipe unit, and
' writes it to each RecipeResults item in a collection. If the setting can't be read or converted,
' the failure is reported through ExceptionService and a variance of zero is applied.
Option Explicit On 

Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.[Interface]
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class RecipeResultsCollectionVarianceParm

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As RecipeResultsCollectionVarianceParm
        Return New RecipeResultsCollectionVarianceParm
    End Function


    ''' <summary>
    ''' set the variance of recipeResults based on a variance obtained from the cut database
    ''' </summary>
    Public Sub SetVariance(ByRef rrc As Collection)

        ' A Nothing or empty collection is left untouched, and the configuration is not read at
        ' all.
        If Not rrc Is Nothing AndAlso rrc.Count > 0 Then
            Dim variance As Double = getVarianceFromCfg()

            Dim theEnum As IEnumerator = rrc.GetEnumerator
            Do While theEnum.MoveNext
                ' This checks the exact runtime type, so items of a type derived from
                ' RecipeResults, and items of any other type, are skipped and keep their current
                ' variance.
                If theEnum.Current.GetType Is GetType(RecipeResults) Then
                    CType(theEnum.Current, RecipeResults).Variance = variance
                End If
            Loop
        End If
    End Sub

    Private Function getVarianceFromCfg() As Double

        Dim ret_variance As Double
        Try
            ' The setting is converted to a whole number of millimeters before the unit
            ' conversion; a non-numeric value throws and falls through to the zero default.
            Dim v As String = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.MathVariance.Name).Value
            ret_variance = UnitConversion.GetInstance.Convert(CType(v, Integer), UOM.millimeter.Description.ToString, RecipeBase.RECIPE_UOM.ToString)
        Catch e As Exception
            ExceptionService.Notify(e, "Get Variance From the Configuration Failed.")
            ret_variance = 0       'if fail to get variance from database, set it to zero.
        End Try
        Return ret_variance
    End Function
End Class
