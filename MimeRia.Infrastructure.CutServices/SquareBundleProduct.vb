Option Strict On
Option Explicit On 

Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

''' <summary>
''' Randomised search over each bundle's level layout. Trials somewhat worse than the current layout
''' are still accepted so the search can leave a local optimum, and the best layout seen is
''' returned.
''' </summary>
Public Class SquareBundleProduct
  ''' <summary>
  ''' Score tolerance in points. A trial up to 1.5 below the current score is accepted, and a new
  ''' best must beat the old best by more than 1.5.
  ''' </summary>
  Private Const BOLTZMAN As Double = 1.5
  ''' <summary>
  ''' Points subtracted in CalculateScore for each bundle beyond the first.
  ''' </summary>
  Private Const BUNDLE_PENALTY As Integer = 3

  Private pScore As Double
  Private pBundles As ArrayList
  Private pMovePieceUp As Boolean = True
  Private pAddNewLevel As Boolean = True
  Private pMovePieceOneBundleRight As Boolean = True
  Private pCurrentBundleIx As Integer
  Private pBundleCount As Integer

  ''' <summary>
  ''' Delegate for sending the user an update message of the percent complete and current score 
  ''' </summary>
  ''' <param name="percent">(0 to 1) The percent complete of this bundle in the complete run</param>
  ''' <param name="message">The percent complete and the current bundle score in a string</param>
  Public Delegate Sub SquareBundleUpdateEventHandler(ByVal percent As Double, ByVal message As String)
  ''' <summary>
  ''' Event for sending the user an update message of the percent complete and current score
  ''' </summary>
  Public Event SquareBundleUpdate As SquareBundleUpdateEventHandler


#Region "Constructor"
  ''' <summary>
  ''' Creates a new instance of the SquareBundleProduct Class
  ''' </summary>
  Private Sub New()
    pBundles = New ArrayList
    pBundleCount = 0
    pCurrentBundleIx = 0
  End Sub
#End Region 'Constructor

#Region "Public Methods"
  ''' <summary>
  ''' Creates a new instance of the SquareBundleProduct Class
  ''' </summary>
  ''' <returns>New instance of the SquareBundleProduct Class</returns>
  Public Shared Function GetInstance() As SquareBundleProduct
    Return New SquareBundleProduct
  End Function
#End Region 'Public Methods

#Region "Public Properties"
  ''' <summary>
  ''' Score of the bundle. The lower the score the worse, the higher the score the better.
  ''' </summary>
  ''' <value>The score of the bundle</value>
  Public Property Score() As Double
    Get
      Return pScore
    End Get
    Set(ByVal Value As Double)
      pScore = Value
    End Set
  End Property
#End Region 'Public Properties

#Region "Public Methods"

  ''' <summary>
  ''' The caller's list is updated in place, each entry replaced by its squared result.
  ''' pCurrentBundleIx is 1-based for the progress text.
  ''' </summary>
  Public Sub SquareBundles(ByVal bundles As ArrayList)
    pBundles = bundles
    pBundleCount = pBundles.Count
    Dim startTime As TimeSpan = Date.Now.TimeOfDay
    Dim bundleIx As Integer
    For bundleIx = 0 To pBundles.Count - 1
      pCurrentBundleIx = bundleIx + 1
      pBundles.Item(bundleIx) = SquareOneBundle(CType(pBundles.Item(bundleIx), CutPieceSquareBundle))
    Next
    Dim endTime As TimeSpan = Date.Now.TimeOfDay
    Dim elapseTime As TimeSpan = endTime - startTime
  End Sub

  Public Function SquareOneBundle(ByVal bundle As CutPieceSquareBundle) As CutPieceSquareBundle
    ' When called on its own, progress reads "Squaring Bundle 1 of 1".
    If pBundleCount = 0 Then
      pBundleCount = 1
      pCurrentBundleIx = 1
    End If

    ' Works on a clone, so the bundle passed in is never modified.
    Return mutate(CType(bundle.Clone(), CutPieceSquareBundle))


  End Function

  Public Function GetBundles() As ArrayList
    ' Returns copies, so changes made by the caller do not reach the stored bundles.
    Return CloneBundles(pBundles)
  End Function




#End Region 'Public Methods
  ''' <summary>
  ''' Scores the bundle list by averaging the scores of all but the bundle with
  ''' the fewest pieces, less a penalty for each additional bundle
  ''' </summary>
  Public Function CalculateScore(ByVal bundleList As ArrayList) As Double
    Dim bundle As CutPieceSquareBundle
    Dim score As Double = 0
    Dim smallestBundleScore As Double = Double.MaxValue
    Dim smallestBundleCnt As Integer = Integer.MaxValue
    For Each bundle In bundleList
      bundle.ScoreBundle()
      If bundle.PieceCount < smallestBundleCnt Then
        smallestBundleCnt = bundle.PieceCount
        smallestBundleScore = bundle.Score
      End If
      score += bundle.Score
    Next

    If bundleList.Count = 1 Then
      Return score
    Else
      ' The bundle with the fewest pieces is left out of the average; on a tie, the first one
      ' found is left out. Example: scores 80, 70 and 40, with 40 the smallest, give (190 - 40) /
      ' 2 - 2 × 3 = 69.
      Return ((score - smallestBundleScore) / (bundleList.Count - 1)) - ((bundleList.Count - 1) * BUNDLE_PENALTY)
    End If

  End Function

  Public Function TestGetGauss(ByVal range As Integer) As Integer
    Return CInt(Math.Round(GetGausse(range)))
  End Function


  ''' <summary>
  ''' Reset poor overhang levels in the bundle
  ''' </summary>
  ''' <remarks>If the level is reset, and sorting can not change overhang, 
  ''' then swap pieces in the level until the overhang is good</remarks>
  Private Function CleanupOverhang(ByVal bundle As CutPieceSquareBundle) As CutPieceSquareBundle
    Dim cnt As Integer = 0
    Dim changed As Boolean = True
    Dim bestScore As Double
    Dim workBundle As CutPieceSquareBundle
    workBundle = CType(bundle.Clone(), CutPieceSquareBundle)
    Dim trackIX As Integer = 0
    bestScore = bundle.ScoreOverHang()
    ' Stops after PieceCount squared trials in a row without a new best overhang score. For
    ' example, 10 pieces allow 100 trials.
    Do While (trackIX < Math.Pow(bundle.PieceCount, 2))
      workBundle.SwapRandomPiece()
      Dim newScore As Double = workBundle.ScoreOverHang()
      Dim originalScore As Double = bundle.ScoreOverHang()
      ' Swaps scoring up to 0.5 below the current bundle are still kept.
      If newScore > originalScore - 0.5 Then
        If newScore > bestScore Then
          bestScore = newScore
          trackIX = 0
        End If
        bundle = CType(workBundle.Clone(), CutPieceSquareBundle)
        trackIX += 1
      Else
        workBundle = CType(bundle.Clone(), CutPieceSquareBundle)
        trackIX += 1
      End If
      cnt += 1
    Loop

    Return bundle

  End Function
  Private Function CloneBundles(ByVal bundles As ArrayList) As ArrayList
    Dim workBundles As New ArrayList
    Dim bundle As CutPieceSquareBundle
    For Each bundle In bundles
      workBundles.Add(bundle.Clone())
    Next
    Return workBundles
  End Function

  Private Function PiecesCount() As Integer
    Dim cnt As Integer = 0
    Dim bundle As CutPieceSquareBundle
    For Each bundle In pBundles
      cnt += bundle.PieceCount
    Next
    Return cnt
  End Function

  ''' <summary>
  ''' Square the bundle
  ''' </summary>
  ''' <param name="bundle">The original bundle</param>
  ''' <returns>The result of squaring the original bundle</returns>
  Private Function mutate(ByVal bundle As CutPieceSquareBundle) As CutPieceSquareBundle
    bundle.ScoreBundle()
    pScore = bundle.Score
    Dim bestBundle As CutPieceSquareBundle = CType(bundle.Clone(), CutPieceSquareBundle)
    Dim noMutation As Integer = 1
    ' PiecesCount totals the stored bundle list, so in SquareBundles every bundle uses the total
    ' piece count of all bundles. A direct SquareOneBundle call counts 0 and so gets the floor of
    ' 1000.
    Dim noMutationPenalty As Integer = PiecesCount() * 10
    ' Starts at 0 rather than the initial score. The starting layout is returned only if no trial
    ' ever reaches above 1.5.
    Dim bestScore As Double

    If noMutationPenalty < 1000 Then
      noMutationPenalty = 1000
    End If

    While noMutation < noMutationPenalty

      ' noMutation resets to 1 on each new best, so the reported fraction can drop back.
      If (noMutation Mod 10) = 0 Then
        ' Update every 10 to keep from flooding calling application with events.
        RaiseEvent SquareBundleUpdate(CDbl(noMutation) / CDbl(noMutationPenalty), "Squaring Bundle " & CStr(pCurrentBundleIx) & " of " & CStr(pBundleCount) & ", current score: " & CStr(CInt(bestScore)))
      End If
      Dim workBundle As CutPieceSquareBundle = CType(bundle.Clone(), CutPieceSquareBundle)
      mutateWithinBundle(workBundle)
      workBundle.ScoreBundle()
      Dim newScore As Double = workBundle.Score
      If newScore > pScore - BOLTZMAN Then
        ' Then modify the bundle by replacing a random piece
        ' on a random level with one of the same length from
        ' another random level, and see how the new previousScore compares
        pScore = newScore
        bundle = CType(workBundle.Clone(), CutPieceSquareBundle)
        If pScore > bestScore + BOLTZMAN Then
          RaiseEvent SquareBundleUpdate(CDbl(noMutation) / CDbl(noMutationPenalty), "Squaring Bundle " & CStr(pCurrentBundleIx) & " of " & CStr(pBundleCount) & ", current score: " & CStr(CInt(pScore)))
          noMutation = 1
          bestScore = pScore
          bestBundle = CType(workBundle.Clone(), CutPieceSquareBundle)
          ' A score of exactly 100 ends the search at once.
          If bestScore = 100 Then
            Exit While
          End If
        End If
      End If
      noMutation += 1
    End While

    Return bestBundle

  End Function

  ''' <summary>
  ''' Polar method: random points outside the unit circle are redrawn until S is below 1.
  ''' </summary>
  Private Function GetGausse(ByVal range As Integer) As Double
    ' Returns one value from a Gausian distribution of numbers centered at zero
    ' with most of the values falling between -range and +range
    Dim sigma As Integer = range
    Dim v1 As Double
    Dim v2 As Double
    Dim S As Double = 2
    Do While S >= 1
      v1 = 2 * Rnd() - 1
      v2 = 2 * Rnd() - 1
      S = v1 * v1 + v2 * v2
    Loop

    S = Math.Sqrt(-2 * Math.Log(S) / S)

    ' The standard deviation is range / 5. For example, range 3 gives 0.6, so nearly all values
    ' fall within ±3.
    Return sigma / 5 * (v1 * S)
  End Function

  ''' <summary>
  ''' Determine that a move is valid
  ''' </summary>
  ''' <param name="levelIndex">Index to the level to move the piece from</param>
  ''' <param name="move">Number of levels up or down to move the piece, up is negative</param>
  ''' <param name="levelCount">The number of levels in the current bundle</param>
  ''' <returns>The number of levels up or down move that is valid</returns>
  Private Function makeValidMove(ByVal levelIndex As Integer, ByVal move As Integer, ByRef levelCount As Integer) As Integer
    ' If move would put piece after the last level, adjust the move so it fits
    If levelIndex + move > levelCount Then
      move = move - (levelIndex + move - levelCount)
      ' If move would put piece before the first level,  adjust the move so it fits
    ElseIf levelIndex + move < -1 Then
      move = move + Math.Abs(levelIndex + move)
    End If
    ' If the move comes back to where the piece currently is, force a move
    If move = 0 Then
      ' A zero move is forced to 1 so every trial changes the layout.
      move = 1
    End If
    Return move
  End Function

  Private Sub mutateWithinBundle(ByRef bundle As CutPieceSquareBundle)
    Dim cnt As Integer = 0
    Dim changed As Boolean = True
    Dim cleanBundle As CutPieceSquareBundle = Nothing
    Dim workBundle As CutPieceSquareBundle = CType(bundle.Clone(), CutPieceSquareBundle)
    Dim removeLevel As Integer
    Dim replaceLevel As Integer
    Dim noMutation As Integer = 0
    Dim bestScore As Double
    bestScore = workBundle.Score
    Dim pieceCnt As Integer
    ' Ends after PieceCount / 2 trials in a row with no new best.
    While noMutation < bundle.PieceCount / 2
      ' Moves pieceCnt + 1 pieces per trial. With a standard deviation of 0.6 this is usually 1 or
      ' 2.
      pieceCnt = CInt(Math.Abs(GetGausse(3)))
      Dim i As Integer = 0
      While i <= pieceCnt
        ' Rnd with a positive argument returns the next number in the sequence; Ticks does not
        ' reseed it.
        removeLevel = CInt((workBundle.LevelCount - 1) * Rnd((Date.Now.Ticks)))
        ' Set place to remove piece on a gausian curve centered on the current level with 50% further from the current level
        replaceLevel = CInt(Math.Round(GetGausse(CInt(bundle.LevelCount / 2))))
        Dim pie As SquareBundlePiece = workBundle.Levels(removeLevel).RemoveRandomPiece
        ' An emptied level is dropped before the target is validated, so the move is checked
        ' against the reduced level count.
        If workBundle.Levels(removeLevel).PieceCount = 0 Then
          workBundle.RemoveLevel(removeLevel)
        End If
        ' Keep the moves to an allowed place
        replaceLevel = makeValidMove(removeLevel, replaceLevel, workBundle.LevelCount)
        workBundle.InsertPiece(pie, removeLevel + replaceLevel)
        i += 1
      End While
      workBundle.ScoreBundle()
      ' Keep a compleatly random change
      If workBundle.Score > bundle.Score - 0.5 Then
        ' The margin needed for a new best grows with size: 1.5 × PieceCount / 500. For example,
        ' 100 pieces need a gain above 0.3.
        If workBundle.Score > bestScore + BOLTZMAN * (bundle.PieceCount / 500) Then
          bestScore = workBundle.Score
          cleanBundle = CType(workBundle.Clone(), CutPieceSquareBundle)
          noMutation = 0
        End If
        bundle = CType(workBundle.Clone(), CutPieceSquareBundle)
        noMutation += 1
      Else
        workBundle = CType(bundle.Clone(), CutPieceSquareBundle)
        noMutation += 1
      End If
      cnt += 1
    End While
    ' Returns the best layout found. If none beat the start, the last accepted layout is returned.
    If cleanBundle IsNot Nothing Then
      bundle = cleanBundle
    End If
  End Sub

End Class
