Imports System.Collections
Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface

''' <summary>
''' Orders cut results: optimized before unoptimized, then by ProdLen in the configured direction,
''' then stacks with more results first, then ascending StackID.
''' </summary>
Public Class RecipeResultsBoardSortComparer
    Implements IComparer

#Region "Member Variables"
    Private _BoardSortLocation As String
    Private _rrCollection As Collection
#End Region

#Region "Properties"
    Public Shared Function GetInstance() As RecipeResultsBoardSortComparer
        Return New RecipeResultsBoardSortComparer
    End Function
#End Region

#Region "Constructor"
    Private Sub New()
        ' The direction is read once per instance. Any value other than "Descending" or
        ' "Ascending" makes every length compare equal, so the stack tests decide.
        _BoardSortLocation = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.Sort.Name).Value
    End Sub
#End Region

#Region "Properties"
    Public Property RecipeResultCollection() As Collection
        Get
            Return _rrCollection
        End Get
        Set(ByVal value As Collection)
            _rrCollection = value
        End Set
    End Property
#End Region

#Region "Interface Methods"
    ''' <summary>
    ''' Test to see if the arg is greater than this.  Assumes object is a cut board.
    ''' </summary>
    ''' <param name="x">First recipe result</param>
    ''' <param name="y">Second recipe result</param>
    ''' <returns>Greater than (>0), less than (&lt;0), or equal (0).</returns>
    ''' <remarks>Invert this function to achieve inverse sort</remarks>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim returnVal As Integer

        Dim rrX As RecipeResults, rrY As RecipeResults

        Try

            rrX = CType(x, RecipeResults)
            rrY = CType(y, RecipeResults)

            ' A cast failure, such as a ProductMetadata element, is reported and leaves returnVal
            ' at 0, so the pair counts as equal.
            returnVal = InvLengthTest(rrX, rrY)

        Catch ex As Exception
            ExceptionService.Notify(ex)
        End Try

        Return returnVal

    End Function
#End Region

#Region "Methods Called From Interface Method"

    Public Function InvLengthTest(ByRef firstRR As RecipeResults, ByRef secondRR As RecipeResults) As Integer

        Dim firstIsGreater As Integer = -1
        Dim secondIsGreater As Integer = 1

        Dim returnVal As Integer = 0

        'The sort order is sourced from configuration rather than having a static length sort.
        'Generally boards sort descending.  This was done so that for 14 foot configured stacks
        'We would not be forced to use 14' or nothing when 13', 12', 11', etc was the better solution.

        'If one has been optimized and the other has not, then the one optimized goes first
        If firstRR.Optimized = False AndAlso secondRR.Optimized = True Then

            Return secondIsGreater

        ElseIf firstRR.Optimized = True AndAlso secondRR.Optimized = False Then

            Return firstIsGreater

        ElseIf firstRR.Optimized = False AndAlso secondRR.Optimized = False Then

            ' Two unoptimized results are equal here and never reach the length or stack tests.
            Return 0
        End If

        'Check where to sort the board
        If _BoardSortLocation = "Descending" Then
            'We insert the boards in descending order and treat positive as larger
            returnVal = secondRR.ProdLen.CompareTo(firstRR.ProdLen)
        ElseIf _BoardSortLocation = "Ascending" Then
            'We insert the boards in ascending order and treat negative as larger
            returnVal = firstRR.ProdLen.CompareTo(secondRR.ProdLen)
        End If

        If returnVal = 0 Then
            Return StackSorting(firstRR, secondRR)
        Else
            Return returnVal
        End If

    End Function

    ''' <summary>
    ''' Example: stack 3 has 4 results and stack 1 has 2, so stack 3 sorts first. Equal counts fall
    ''' back to ascending StackID.
    ''' </summary>
    Public Function StackSorting(ByRef firstRR As RecipeResults, ByRef secondRR As RecipeResults) As Integer

        'Test stack count
        Dim retVal As Integer = GetStackCount(secondRR.StackID).CompareTo(GetStackCount(firstRR.StackID))
        If retVal <> 0 Then Return retVal

        'Otherwise sort based on StackID
        Return firstRR.StackID.CompareTo(secondRR.StackID)

    End Function
#End Region

    Private Function GetStackCount(ByVal stackID As Integer) As Integer
        Dim retVal As Integer = 0
        ' With no collection set, every stack counts 1, so StackID alone decides.
        If _rrCollection Is Nothing OrElse _rrCollection.Count = 0 Then Return 1
        Dim o As Object
        Dim rr As RecipeResults

        For Each o In _rrCollection
            If o.GetType Is GetType(PrepulledPieceCollection.PrepulledPiece) Then
                'Prepulled pieces are not counted
            Else
                ' Every element that is not a PrepulledPiece must cast to RecipeResults.
                rr = CType(o, RecipeResults)
                If rr.StackID = stackID Then
                    retVal += 1
                End If
            End If
        Next
        Return retVal
    End Function

End Class
