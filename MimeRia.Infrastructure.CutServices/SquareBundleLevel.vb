Option Strict On
Option Explicit On 
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

''' <summary>
''' One layer of a bundle. Its Length is compared with the layers above and below to score how
''' square the stack is.
''' </summary>
Public Class SquareBundleLevel
  Inherits MultiPieceBase
  Implements ICloneable

  Private Const OVER_HANG_PERCENTAGE_MAX_SCORE As Double = 100

  Private pLevelScore As Double
  Private pUnderhang As Double
  Private pOverhang As Double
  ''' <summary>
  ''' Creates a new instance of the SquareBundleLevel Class
  ''' </summary>
  Private Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Creates a new instance of the SquareBundleLevel Class
  ''' </summary>
  ''' <returns>A new instance of the SquareBundleLevel Class</returns>
  Public Shared Function GetInstance() As SquareBundleLevel
    Return New SquareBundleLevel
  End Function


  ''' <summary>
  ''' Score of the bundle level. The lower the score the worse, the higher the score the better.
  ''' </summary>
  ''' <value>The score of the bundle</value>
  Public Property Score() As Double
    Get
      Return pLevelScore
    End Get
    Set(ByVal Value As Double)
      pLevelScore = Value
    End Set
  End Property

  Public Property UnderHang() As Double
    Get
      Return pUnderhang
    End Get
    Set(ByVal Value As Double)
      pUnderhang = Value
    End Set
  End Property

  Public Property Overhang() As Double
    Get
      Return pOverhang
    End Get
    Set(ByVal Value As Double)
      pOverhang = Value
    End Set
  End Property

  Public Function RemoveRandomPiece() As SquareBundlePiece
    ' Rnd with a positive argument returns the next number in the sequence; the millisecond value
    ' does not reseed it. CInt rounding gives the first and last index about half the chance of
    ' the others. The level must hold at least one piece.
    Dim ix As Integer = CInt((Rnd(CType(Date.Now.Millisecond, Single)) * (Me.pMultiPiece.Count - 1)))
    Dim piece As SquareBundlePiece = CType(Me.pMultiPiece.Item(ix), SquareBundlePiece)
    Me.pMultiPiece.Remove(piece)
    Return piece
  End Function

  ''' <summary>
  ''' Swaps the piece at index with the one before it. Index 0 or an index past the end leaves the
  ''' level unchanged.
  ''' </summary>
  Public Sub SwapPieces(ByVal index As Integer)
    Dim p1 As IPiece
    If index > 0 AndAlso index < pMultiPiece.Count Then
      p1 = Me.RemovePiece(index)
      Me.InsertPiece(index - 1, p1)
    End If
  End Sub


    ''' <summary>
    ''' The worst level will be the ones with pieces significantly smaller than an above/below level.
    ''' The best level is to where any overlap pieces extends equally on top and below the level by up to 2 inches.
    ''' </summary>
    ''' <param name="lowerLevel">The level on the level below this level</param>
    ''' <param name="upperLevel">The level on the level above this level</param>
    ''' <remarks>The overhang is the sum of the lengths by which this level extends past each adjacent level
    ''' </remarks>
    Public Function getlevelOverHang(Optional ByRef lowerLevel As SquareBundleLevel = Nothing, Optional ByRef upperLevel As SquareBundleLevel = Nothing) As Double
        ' Only positive differences count. Example: this level 40, upper 36, lower 42 gives 4 + 0
        ' = 4. A level shorter than both neighbours gives 0.
        Dim totaloverhang As Double = 0
        If lowerLevel Is Nothing AndAlso upperLevel Is Nothing Then
            ' This is the only level. Need some way to identify this as a good thing and give it a good score
            totaloverhang = 0
        ElseIf lowerLevel Is Nothing Then
            ' Find overhang with the upper level
            totaloverhang = Me.Length - upperLevel.Length
            If totaloverhang < 0 Then
                totaloverhang = 0
            End If
        ElseIf upperLevel Is Nothing Then
            ' Find overhang with lower level
            totaloverhang = Me.Length - lowerLevel.Length
            If totaloverhang < 0 Then
                totaloverhang = 0
            End If
        Else
            Dim calculateddifference As Double = Me.Length - upperLevel.Length
            If calculateddifference > 0 Then
                totaloverhang += calculateddifference
            End If
            calculateddifference = Me.Length - lowerLevel.Length
            If calculateddifference > 0 Then
                totaloverhang += calculateddifference
            End If
        End If
        Return totaloverhang
    End Function

  ''' <summary>
  ''' The worst level will be the ones with pieces significantly smaller than an above/below level.
  ''' The best level is to where any overlap pieces extends equally on top and below the level by up to 2 inches.
  ''' </summary>
  ''' <param name="lowerLevel">The level on the level below this level</param>
  ''' <param name="upperLevel">The level on the level above this level</param>
  Public Sub ScoreLevel(Optional ByRef lowerLevel As SquareBundleLevel = Nothing, Optional ByRef upperLevel As SquareBundleLevel = Nothing)

    ' A missing neighbour (top or bottom of the bundle) is replaced by this level itself. Its
    ' difference is then 0, so that side earns the full 50.
    If lowerLevel Is Nothing AndAlso upperLevel Is Nothing Then
      Me.scoreBottomLevel_asOnlyLevel()
    ElseIf lowerLevel Is Nothing Then
      Me.setLevelScore(Me, upperLevel)
    ElseIf upperLevel Is Nothing Then
      Me.setLevelScore(lowerLevel, Me)
    Else
      Me.setLevelScore(lowerLevel, upperLevel)
    End If

  End Sub

  Public Function getLongestPieceLength() As Double
    Dim length As Double = 0
    For Each piece As IPiece In Me.pMultiPiece
      If length < piece.Length Then
        length = piece.Length
      End If
    Next
    Return length
  End Function

  Public Function IsBreadPiece(ByVal longLength As Double) As Boolean
    ' A bread piece is a level holding a single piece that comes within UnderHang of longLength.
    ' Example: longLength 48 and UnderHang 2 accept a single piece of 46 or longer.
    If (Me.PieceCount = 1) AndAlso (Me.Length >= longLength - UnderHang) Then
      Return True
    Else
      Return False
    End If
  End Function

  Public Function Clone() As Object Implements System.ICloneable.Clone
    ' Pieces are cloned so the copy can be rearranged without changing this level.
    Dim newLevel As SquareBundleLevel = Me.GetInstance
    Dim p As SquareBundlePiece
    For Each p In Me.pMultiPiece
      newLevel.AddPiece(CType(p.Clone, SquareBundlePiece))
    Next
    newLevel.Score = Me.Score
    newLevel.Overhang = Me.Overhang
    newLevel.UnderHang = Me.UnderHang
    Return newLevel
  End Function

    Private Sub scoreBottomLevel_asOnlyLevel()
        ' A lone level always scores negative: -100 with several pieces, -50 with one.
        If Me.PieceCount > 1 Then
            Me.Score = -OVER_HANG_PERCENTAGE_MAX_SCORE
        Else
            Me.Score = -OVER_HANG_PERCENTAGE_MAX_SCORE / 2
        End If
    End Sub


    Private Sub setLevelScore(ByVal lowerLevel As SquareBundleLevel, ByVal upperLevel As SquareBundleLevel)
        Dim score As Double = 0
        score += overhangScoreFromAdjacentLevel(lowerLevel)
        score += overhangScoreFromAdjacentLevel(upperLevel)
    Me.Score = score
  End Sub

    Private Function overhangScoreFromAdjacentLevel(ByVal adjacentLevel As SquareBundleLevel) As Double
        Dim diff As Double
        Dim levelScore As Double = 0
        ' Each side scores up to 50. Otherwise half the length difference is measured against half
        ' of the first and last piece, each worth 25. Example: 40 vs 36 with 20-long end pieces
        ' gives 1 - 2/10 = 0.8, so 20 + 20 = 40. The level needs at least one piece.
        diff = Math.Abs(Me.Length - adjacentLevel.Length)
        If diff = 0 Then
            levelScore = OVER_HANG_PERCENTAGE_MAX_SCORE / 2
        Else
            diff = diff / 2
            Dim percent As Double
            Dim piece As SquareBundlePiece = DirectCast(Me.Piece(0), SquareBundlePiece)
            percent = 1 - (diff / (piece.Length / 2))
            levelScore += ((OVER_HANG_PERCENTAGE_MAX_SCORE * percent) / 4)
            piece = DirectCast(Me.Piece(Me.pMultiPiece.Count - 1), SquareBundlePiece)
            percent = 1 - (diff / (piece.Length / 2))
            levelScore += ((OVER_HANG_PERCENTAGE_MAX_SCORE * percent) / 4)
        End If
        Return levelScore
    End Function
End Class
