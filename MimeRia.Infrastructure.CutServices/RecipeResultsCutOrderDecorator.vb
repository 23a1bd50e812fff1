Option Explicit On

Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface

''' <summary>
''' When the last cut piece is shorter than the guaranteed minimum, swaps it with the nearest
''' earlier piece that meets the minimum.
''' </summary>
Public Class RecipeResultsCutOrderDecorator
    Inherits RecipeResultsDecoratorBase

#Region "member vars"
    Public Const LOG_FILENAME As String = "CutOrderSwap.log"
    Public MinLastLength As Double
    Private _logger As IEventLogging

#End Region

#Region "Properties"
    Public Shared Function GetInstance() As RecipeResultsCutOrderDecorator
        Return New RecipeResultsCutOrderDecorator
    End Function
#End Region

#Region "Constructors"
    Private Sub New()
        Dim minLenString As String = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.GuaranteedMinimumLengthInches.Name).Value
        ' The config value is in inches and is converted to the recipe unit. CDbl throws if the
        ' value is not numeric.
        MinLastLength = UOM.UnitConversion.GetInstance.Convert(CDbl(minLenString), UOM.UOM.inch.Description.ToString, RecipeBase.RECIPE_UOM)
    End Sub
#End Region

#Region "Decorator (adds data to the collection and/or elements of the collection)"
    Public Function Decorate(ByRef recipeResultsCollection As Collection) As Collection

        Dim cfValue As ConfigValueFacade = ConfigValueFacade.GetInstance
        cfValue.LoadConfig()
        Dim doLoggingString As String = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.OptimizerDoLogging.Name).Value
        Dim doLogging As Boolean = CBool(doLoggingString)

        If VerifyCanDecorate(recipeResultsCollection) = True Then

            Dim newRR As RecipeResults

            Dim i As Integer
            ' Collection is 1-based. Every element must cast to RecipeResults.
            For i = 1 To recipeResultsCollection.Count

                newRR = CType(recipeResultsCollection(i), RecipeResults)

                If newRR.ProdCnt > 1 Then

                    ' If the last cut piece is less than the guaranteed minimum, find the closest cut piece that isn't.  
                    ' If more than one, use the first one found. 

                    Dim prodLengths() As Double = newRR.GetLengths
                    Dim prodLen As Double = prodLengths(newRR.ProdCnt - 1)
                    If prodLen < Me.MinLastLength Then

                        ' Searching backwards picks the piece closest to the end. Example: lengths
                        ' 40, 30, 10 with a minimum of 24 become 40, 10, 30.
                        For j As Integer = newRR.ProdCnt - 2 To 0 Step -1
                            Dim swpLen As Double = prodLengths(j)
                            If swpLen >= Me.MinLastLength Then

                                ' Perform the cut piece length swap
                                Dim tmpLen As Double = prodLengths(j)
                                newRR.SetLength(j, prodLengths(newRR.ProdCnt - 1))
                                newRR.SetLength(newRR.ProdCnt - 1, tmpLen)

                                ' Perform the cut piece prodIx swap.  prodIx is our hook that 
                                ' holds the info where to put the piece out.
                                Dim prodIx As Integer() = newRR.GetProdIx()
                                ' ProdIx moves with its length so each piece keeps its output
                                ' destination.
                                Dim tmpprodIx As Integer = prodIx(j)
                                newRR.SetProdIx(j, prodIx(newRR.ProdCnt - 1))
                                newRR.SetProdIx(newRR.ProdCnt - 1, tmpprodIx)

                                ' At most one swap. If no earlier piece qualifies, the order stays
                                ' as it is.
                                Exit For
                            End If
                        Next
                    End If
                End If
            Next i
        End If

        Return recipeResultsCollection

    End Function

    Public Sub Decorate(ByRef recipeResult As RecipeResults)
        ' With zero or one piece there is nothing to move.
        If recipeResult.ProdCnt <= 1 Then Exit Sub

        Dim j As Integer
        Dim prodLen As Double
        Dim prodLengths() As Double = recipeResult.GetLengths

        prodLen = prodLengths(recipeResult.ProdCnt - 1)
        If prodLen < Me.MinLastLength Then

            If prodLen = Me.MinLastLength Then Exit Sub
            For j = recipeResult.ProdCnt - 2 To 0 Step -1
                Dim swpLen As Double = prodLengths(j)
                If swpLen >= Me.MinLastLength Then

                    ' Perform the cut piece length swap
                    Dim tmpLen As Double = prodLengths(j)
                    recipeResult.SetLength(j, prodLengths(recipeResult.ProdCnt - 1))
                    recipeResult.SetLength(recipeResult.ProdCnt - 1, tmpLen)

                    ' Perform the cut piece prodIx swap.  prodIx is our hook that 
                    ' holds the info where to put the piece out.
                    Dim prodIx As Integer() = recipeResult.GetProdIx()
                    Dim tmpprodIx As Integer = prodIx(j)
                    recipeResult.SetProdIx(j, prodIx(recipeResult.ProdCnt - 1))
                    recipeResult.SetProdIx(recipeResult.ProdCnt - 1, tmpprodIx)
                    Exit For
                End If
            Next
            ' Runs whenever the last piece is short, whether or not a swap happened.
            Me.SyncCutPieces(recipeResult)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds PersistedCutPieces in CutPieces order, keeping only pieces whose ProdIx was already
    ''' persisted. Unfilled slots stay Nothing. Matches must not outnumber the old array, or the
    ''' index runs past its end.
    ''' </summary>
    Public Sub SyncCutPieces(ByVal recipe As RecipeResults)
        ' A VB array bound is the upper index, so the copy has the same length as the old
        ' persisted array.
        Dim pCopy(CInt(recipe.PersistedCutPieces.Length - 1)) As RecipeResults.CutPiece
        Dim i As Integer = 0
        Dim c As RecipeResults.CutPiece
        For Each c In recipe.CutPieces
            'If the prodIx on the cut piece is in the persisted cutpiece, 
            'that cut piece is put into the copy
            If Me.ProdixIsInPersistedCutPieces(c.ProdIx, recipe) Then
                pCopy(i) = CType(c.Clone, RecipeResults.CutPiece)
                i += 1
            End If
        Next
        ' Overwrite the original with our newly rearranged copy
        recipe.PersistedCutPieces = pCopy
    End Sub

    Protected Function ProdixIsInPersistedCutPieces(ByVal prodIx As Integer, ByVal recipe As RecipeResults) As Boolean
        Dim c As RecipeResults.CutPiece
        For Each c In recipe.PersistedCutPieces
            If prodIx = c.ProdIx Then Return True
        Next
        Return False
    End Function


#End Region

End Class
