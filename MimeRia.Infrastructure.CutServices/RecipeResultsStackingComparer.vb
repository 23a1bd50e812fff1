Imports System.Collections
Imports MimeRia.Infrastructure
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports System.Xml.XPath
''' <summary>
''' Decides whether two adjacent recipe results may share a stack. Compare returns 1 on a match, 0
''' on a mismatch and -2 when an argument is not a RecipeResults.
''' </summary>
Public Class RecipeResultsStackingComparer
   Implements IComparer

    Private _WOIter As XPathNodeIterator
    Private _WOF As WorkOrderFacade

#Region " Singleton pattern "
    Private Sub New()
        _WOF = WorkOrderFacade.GetInstance()
    End Sub
    Public Shared Function GetInstance() As RecipeResultsStackingComparer
        ' A new comparer is returned on every call, so each caller sets its own WOIter.
        Return New RecipeResultsStackingComparer()
    End Function
#End Region
    ''' <summary>
    ''' Must be set to the work order before Compare, because every part lookup indexes into this
    ''' iterator.
    ''' </summary>
    Public Property WOIter() As XPathNodeIterator
        Get
            Return _WOIter
        End Get

        Set(ByVal Value As XPathNodeIterator)
            _WOIter = Value
        End Set
    End Property
    ''' <summary>
    ''' Compare two recipe results for equality for purposes of removing duplicate cutpatterns due to stacking
    ''' for recipe results to be equal all parts length and x,y,length
    ''' width of all holes is equal
    ''' </summary>
    ''' <param name="x">First RecipeResult</param>
    ''' <param name="y">Second RecipeResult</param>
    ''' <returns>0 if not equal</returns>
    ''' <remarks>The parts in both RecipeResults are checked for length and all possible holes</remarks>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim firstRR As RecipeResults
        Dim secondRR As RecipeResults

        Try
            firstRR = CType(x, RecipeResults)
            secondRR = CType(y, RecipeResults)

        Catch ex As Exception
            ' -2 differs from both 1 and 0, so a caller testing for 1 treats a bad argument as no
            ' match.
            Return -2
        End Try

        ' Stock lengths are compared first, and the per-part tests run only when those lengths
        ' agree.
        If InvLengthTest(firstRR, secondRR) AndAlso CutPatternTest(firstRR, secondRR) Then
            Return 1
        End If

        Return 0

    End Function

    Private Function InvLengthTest(ByRef firstRR As RecipeResults, ByRef secondRR As RecipeResults) As Boolean
        Return firstRR.ProdLen = secondRR.ProdLen
    End Function
    Private Function CutPatternTest(ByRef firstRR As RecipeResults, ByRef secondRR As RecipeResults) As Boolean
        ' GetProdIx gives 1-based positions in the work order material list, and each is shifted
        ' down by one before lookup.
        Dim firstProdIx() As Integer = firstRR.GetProdIx()
        Dim secondProdIx() As Integer = secondRR.GetProdIx()
        Dim i As Integer

        'if cut pieces count does not match result is false
        If firstProdIx.Length <> secondProdIx.Length Then
            Return False
        End If

        With Me
            'prod ix numbering starts from 1 or special value -1
            For i = 0 To firstProdIx.Length - 1
                ' The tests run in this order and stop at the first failure. A test switched off
                ' in config passes without comparing the parts.
                If PartLengthTest(firstProdIx(i) - 1, secondProdIx(i) - 1) Then
                    If PartHoleTest(firstProdIx(i) - 1, secondProdIx(i) - 1) Then
                        If PartAngleTest(firstProdIx(i) - 1, secondProdIx(i) - 1) Then
                            If PartPlotLabelTest(firstProdIx(i) - 1, secondProdIx(i) - 1) Then
                                If PartJobTest(firstProdIx(i) - 1, secondProdIx(i) - 1) Then
                                    If PartCartTest(firstProdIx(i) - 1, secondProdIx(i) - 1) Then
                                        If PartSortOrderTest(firstProdIx(i) - 1, secondProdIx(i) - 1) Then
                                            Continue For    'only this means all tests passed for length, holes, angle, plot number, job id
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' Reached only when some test failed for this pair of pieces.
                Return False     'otherwise RecipeResults are different, return false
            Next

        End With

        ' Also reached when both patterns have no pieces at all.
        Return True
    End Function
    
    ''' <summary>
    ''' checks decimal lengths of parts in recipe results for equality
    ''' </summary>
    ''' <param name="firstProdIx">0-based index of first cut piece </param>
    ''' <param name="secondProdIx">0-based index of second cut piece</param>
    ''' <returns>true when pieces have equal decimal length </returns>
    ''' <remarks></remarks>
    Private Function PartLengthTest(ByVal firstProdIx As Integer, _
            ByVal secondProdIx As Integer) As Boolean
        ' Decimal lengths must be exactly equal, with no tolerance.
        Return _WOF.GetMLDecimalLength(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx)) = _WOF.GetMLDecimalLength(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))
    End Function
    ''' <summary>
    ''' checks the x, y, width and length values of all hole types for equality. 
    ''' Each hole of firstProduct is tested for having match in ovalCutColl of second product
    ''' </summary>
    ''' <param name="firstProdIx">0-based index of first cut piece</param>
    ''' <param name="secondProdIx">0-based index of second cut piece</param>
    ''' <returns>true when all holes are equal across cut pieces</returns>
    ''' <remarks></remarks>
    Private Function PartHoleTest(ByVal firstProdIx As Integer, _
            ByVal secondProdIx As Integer) As Boolean
        Dim result As Boolean = False

        'check config setting
        If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowStackingHolesMatch.Name).Value) Then
            Return True
        End If

        'rectangular cuts
        With _WOF
            Dim firstProdRectColl As XPathNodeIterator = .GetRectangularCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx))
            Dim secondProdRectColl As XPathNodeIterator = .GetRectangularCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))

            ' Each hole type must have the same count on both pieces before any positions are
            ' compared.
            If firstProdRectColl.Count = secondProdRectColl.Count Then
                result = False
                ' The second list advances until it matches the current hole of the first. When
                ' the second list runs out, the pieces differ. After a match the second list starts
                ' again and the first list advances. The loop ends when the first list is exhausted.
                Dim secondRectStart As XPathNodeIterator = secondProdRectColl.Clone()
                While Not result
                    If _WOF.GetMLWidthOfHole(firstProdRectColl) = _WOF.GetMLWidthOfHole(secondProdRectColl) _
                        AndAlso _WOF.GetMLLengthOfHole(firstProdRectColl) = _WOF.GetMLLengthOfHole(secondProdRectColl) _
                        AndAlso _WOF.GetMLDistanceAlongTheJoist(firstProdRectColl) = _WOF.GetMLDistanceAlongTheJoist(secondProdRectColl) _
                        AndAlso _WOF.GetMLDistanceFromTopOfJoist(firstProdRectColl) = _WOF.GetMLDistanceFromTopOfJoist(secondProdRectColl) Then
                        result = True
                    End If

                    If Not result Then
                        If secondProdRectColl.MoveNext Then
                            Continue While
                        End If
                        Return False
                    End If

                    secondProdRectColl = secondRectStart.Clone()
                    If firstProdRectColl.MoveNext Then
                        result = False
                    End If

                End While
            Else
                'different number of holes
                Return False
            End If

            ' A failed rectangular check returns before the round and oval cuts are read.
            If Not result Then
                Return False
            End If

            'round cuts
            Dim firstProdRoundColl As XPathNodeIterator = .GetRoundCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx))
            Dim secondProdRoundColl As XPathNodeIterator = .GetRoundCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))

            If firstProdRoundColl.Count = secondProdRoundColl.Count Then
                result = False
                Dim secondRoundStart As XPathNodeIterator = secondProdRoundColl.Clone()
                While Not result
                    ' Round holes are compared by diameter and position, not by width and length.
                    If _WOF.GetMLHoleDiameter(firstProdRoundColl) = _WOF.GetMLHoleDiameter(secondProdRoundColl) _
                        AndAlso _WOF.GetMLDistanceAlongTheJoist(firstProdRoundColl) = _WOF.GetMLDistanceAlongTheJoist(secondProdRoundColl) _
                        AndAlso _WOF.GetMLDistanceFromTopOfJoist(firstProdRoundColl) = _WOF.GetMLDistanceFromTopOfJoist(secondProdRoundColl) Then
                        result = True
                    End If

                    If Not result Then
                        If secondProdRoundColl.MoveNext Then
                            Continue While
                        End If
                        Return False
                    End If

                    secondProdRoundColl = secondRoundStart.Clone()
                    If firstProdRoundColl.MoveNext Then
                        result = False
                    End If
                End While
            Else
                'different number of holes
                Return False
            End If

            If Not result Then
                Return False
            End If

            'oval cuts
            Dim firstProdOvalColl As XPathNodeIterator = .GetOvalCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx))
            Dim secondProdOvalColl As XPathNodeIterator = .GetOvalCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))

            If firstProdOvalColl.Count = secondProdOvalColl.Count Then
                result = False
                Dim secondOvalStart As XPathNodeIterator = secondProdOvalColl.Clone()
                While Not result
                    ' Oval holes are compared by x, y, width and length.
                    If _WOF.GetMLx(firstProdOvalColl) = _WOF.GetMLx(secondProdOvalColl) _
                        AndAlso _WOF.GetMLy(firstProdOvalColl) = _WOF.GetMLy(secondProdOvalColl) _
                        AndAlso _WOF.GetMLWidth(firstProdOvalColl) = _WOF.GetMLWidth(secondProdOvalColl) _
                        AndAlso _WOF.GetMLLength(firstProdOvalColl) = _WOF.GetMLLength(secondProdOvalColl) Then
                        result = True
                    End If

                    If Not result Then
                        If secondProdOvalColl.MoveNext Then
                            Continue While
                        End If
                        Return False
                    End If

                    secondProdOvalColl = secondOvalStart.Clone()
                    If firstProdOvalColl.MoveNext Then
                        result = False
                    End If
                End While
            Else
                'different number of holes
                Return False
            End If

        End With

        ' Rectangular and round failures have already returned, so this is the outcome of the oval
        ' scan.
        Return result
    End Function
    ''' <summary>
    ''' checks left and right end cuts for equality of cut angles
    ''' </summary>
    ''' <param name="firstProdIx">0-based  index of first cut piece</param>
    ''' <param name="secondProdIx">0-based index of second cut piece</param>
    ''' <returns>true if both cul pieces have equal left and right cut angles</returns>
    ''' <remarks></remarks>
    Private Function PartAngleTest(ByVal firstProdIx As Integer, _
            ByVal secondProdIx As Integer) As Boolean
        With _WOF
            Dim firstProdLeftCutColl As XPathNodeIterator = .GetLeftEndCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx))
            Dim secondProdLeftCutColl As XPathNodeIterator = .GetLeftEndCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))
            Dim firstProdRightCutColl As XPathNodeIterator = .GetRightEndCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx))
            Dim secondProdRightCutColl As XPathNodeIterator = .GetRightEndCutIterator(.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))

            'check config setting
            If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowStackingAnglesMatch.Name).Value) Then
                Return True
            End If

            ' Both the left and the right end cut angles must match.
            If _WOF.GetMLCutAngle(firstProdLeftCutColl) = _WOF.GetMLCutAngle(secondProdLeftCutColl) AndAlso _
                _WOF.GetMLCutAngle(firstProdRightCutColl) = _WOF.GetMLCutAngle(secondProdRightCutColl) Then
                Return True
            End If
        End With

        Return False
    End Function
    ''' <summary>
    ''' check configuration for allowstackingplotlabelsmatch directive. If directive is not defined skip rule
    ''' </summary>
    ''' <param name="firstProdIx">Index of first product in RecipeResults</param>
    ''' <param name="secondProdIx">Index of second product in RecipeResults</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PartPlotLabelTest(ByVal firstProdIx As Integer, _
            ByVal secondProdIx As Integer) As Boolean
        
        'check if config setting is present
        If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowStackingPlotLabelsMatch.Name).Value) Then
            Return True
        End If

        Return _WOF.GetMLPlotLabel(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx)) = _WOF.GetMLPlotLabel(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))
    End Function
    ''' <summary>
    ''' check configuration for allowstackingjobsmatch directive. If directive is not defined skip rule
    ''' </summary>
    ''' <param name="firstProdIx">Index of first product in RecipeResults</param>
    ''' <param name="secondProdIx">Index of second product in RecipeResults</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PartJobTest(ByVal firstProdIx As Integer, _
            ByVal secondProdIx As Integer) As Boolean

        'check if config setting is present
        If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowStackingJobsMatch.Name).Value) Then
            Return True
        End If

        Return _WOF.GetMLJobID(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx)) = _WOF.GetMLJobID(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))
    End Function
    ''' <summary>
    ''' check configuration for allowstackingcartsmatch directive. If directive is not defined skip rule
    ''' </summary>
    ''' <param name="firstProdIx">Index of first product in RecipeResults</param>
    ''' <param name="secondProdIx">Index of second product in RecipeResults</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PartCartTest(ByVal firstProdIx As Integer, _
            ByVal secondProdIx As Integer) As Boolean

        'check if config setting is present
        If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowStackingCartsMatch.Name).Value) Then
            Return True
        End If

        Return _WOF.GetMLOutfeedCartID(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx)) = _WOF.GetMLOutfeedCartID(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))
    End Function
    ''' <summary>
    ''' check configuration for allowstackingsortordersmatch directive. If directive is not defined skip rule
    ''' </summary>
    ''' <param name="firstProdIx">Index of first product in RecipeResults</param>
    ''' <param name="secondProdIx">Index of second product in RecipeResults</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PartSortOrderTest(ByVal firstProdIx As Integer, _
            ByVal secondProdIx As Integer) As Boolean

        'check if config setting is present
        If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowStackingSortOrderMatch.Name).Value) Then
            Return True
        End If

        Return _WOF.GetMLSortOrder(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, firstProdIx)) = _WOF.GetMLSortOrder(_WOF.GetMaterialListDetailIteratorAtIndex(_WOIter, secondProdIx))
    End Function

End Class
