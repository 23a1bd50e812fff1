' NUnit tests that check cloning, piece and level editing, hang differences and scoring for
' square-bundle pieces, levels and bundles. Each test builds its objects through the GetInstance
' factories, changes a few values or positions, and asserts either exact counts and lengths or the
' direction of a score change. One template piece is cloned before every add, so later edits to
' its Length do not reach pieces that were already added. The helpers makePiecesForLevel and
' makeLevelsForBundle supply the fixed data that many of the expected numbers below are traced
' from. Score expectations are mostly comparisons between runs, because the scoring formulas are
' not restated here.
Option Strict On
Imports NUnit.Framework

Imports MimeRia.Infrastructure.bribeLioInterfaces
Imports MimeRia.Infrastructure.Interfaces
Imports MimeRia.Infrastructure
Imports MimeRia.Infrastructure.OverhangImplementation

<TestFixture()> Public Class SquareBundleTest

    <Test()> Public Sub TestClonedPiece()
        Dim piece As SquareBundlePiece
        Dim copyPiece As SquareBundlePiece

        ' Every field is set to a distinct non-default value, so a clone that dropped any one of
        ' them would fail an equality check below.
        piece = SquareBundlePiece.GetInstance
        piece.LengthRank = 2
        piece.Length = 1200
        piece.Level = 3
        piece.PlotLabel = "This one"
        piece.PieceID = 60

        copyPiece = CType(piece.Clone, SquareBundlePiece)


        ' Expects the clone not to compare equal to the original, while each copied property below
        ' does compare equal.
        Assert.AreNotEqual(piece, copyPiece)
        Assert.AreEqual(piece.Length, copyPiece.Length)
        Assert.AreEqual(piece.LengthRank, copyPiece.LengthRank)
        Assert.AreEqual(piece.Level, copyPiece.Level)
        Assert.AreEqual(piece.PlotLabel, copyPiece.PlotLabel)
        Assert.AreEqual(piece.PieceID, copyPiece.PieceID)

    End Sub

    <Test()> Public Sub TestLevelsFunctions()
        Dim level As SquareBundleLevel
        Dim sum As Double
        Dim count As Integer
        Dim newPiece As SquareBundlePiece
        Dim p As IPiece

        level = SquareBundleLevel.GetInstance
        ' The helper adds seven pieces of lengths 1200 to 1206, so the longest is 1206 and the
        ' total is 8421.
        Me.makePiecesForLevel(level)

        Assert.AreEqual(1206, level.getLongestPieceLength)

        sum = 0
        For i As Integer = 0 To level.PieceCount - 1
            p = level.Piece(i)
            sum = sum + p.Length
        Next
        ' The test expects the level's Length to be exactly the sum of its piece lengths.
        Assert.AreEqual(sum, level.Length)
        count = level.PieceCount
        ' Removing index 0 takes out the 1200 piece, so the longest length is still expected to be
        ' 1206.
        newPiece = CType(level.RemovePiece(0), SquareBundlePiece)
        Assert.IsNotNull(newPiece)
        Assert.AreEqual(1206, level.getLongestPieceLength)

        Assert.AreEqual(count - 1, level.PieceCount)
        ' The removed piece must no longer be reachable through any index of the level.
        For i As Integer = 0 To level.PieceCount - 1
            p = level.Piece(i)
            Assert.AreNotEqual(newPiece, p)
        Next
        ' RemoveRandomPiece is used without a cast, so it returns the concrete piece type; which
        ' piece it takes is not fixed, so only the count and the piece's absence are checked.
        newPiece = level.RemoveRandomPiece
        Assert.IsNotNull(newPiece)
        Assert.AreEqual(count - 2, level.PieceCount)
        For i As Integer = 0 To level.PieceCount - 1
            p = level.Piece(i)
            Assert.AreNotEqual(newPiece, p)
        Next
        ' Re-inserting at index 1 brings the count back to six and must place the piece exactly at
        ' that index.
        level.InsertPiece(1, newPiece)
        Assert.AreEqual(count - 1, level.PieceCount)
        Assert.AreEqual(newPiece, level.Piece(1))


    End Sub


    <Test()> Public Sub TestClonedLevel()
        Dim level As SquareBundleLevel
        Dim clonedLevel As SquareBundleLevel
        level = SquareBundleLevel.GetInstance
        Me.makePiecesForLevel(level)
        ' Score and hang values are set to distinct numbers so the clone's copies can be told
        ' apart from defaults.
        level.Score = 4
        level.UnderHang = 2
        level.Overhang = 3

        clonedLevel = CType(level.Clone, SquareBundleLevel)

        Assert.AreNotEqual(level, clonedLevel)
        Assert.AreEqual(level.PieceCount, clonedLevel.PieceCount)
        Assert.AreEqual(level.Length, clonedLevel.Length)
        Assert.AreEqual(level.Score, clonedLevel.Score)
        Assert.AreEqual(level.Overhang, clonedLevel.Overhang)
        Assert.AreEqual(level.UnderHang, clonedLevel.UnderHang)
        Assert.AreEqual(level.getLongestPieceLength, clonedLevel.getLongestPieceLength)

        ' Each cloned piece must be a separate object with the same values, so the level clone is
        ' expected to copy its pieces and not just share them.
        For i As Integer = 0 To level.PieceCount - 1
            Assert.AreNotEqual(level.Piece(i), clonedLevel.Piece(i))
            Assert.AreEqual(CType(level.Piece(i), SquareBundlePiece).Length, CType(clonedLevel.Piece(i), SquareBundlePiece).Length)
            Assert.AreEqual(CType(level.Piece(i), SquareBundlePiece).LengthRank, CType(clonedLevel.Piece(i), SquareBundlePiece).LengthRank)
            Assert.AreEqual(CType(level.Piece(i), SquareBundlePiece).Level, CType(clonedLevel.Piece(i), SquareBundlePiece).Level)
            Assert.AreEqual(CType(level.Piece(i), SquareBundlePiece).PlotLabel, CType(clonedLevel.Piece(i), SquareBundlePiece).PlotLabel)
            Assert.AreEqual(CType(level.Piece(i), SquareBundlePiece).PieceID, CType(clonedLevel.Piece(i), SquareBundlePiece).PieceID)
        Next

    End Sub

    <Test()> Public Sub TestLevelScore()
        Dim level As SquareBundleLevel
        Dim compareforTwoLevel As SquareBundleLevel
        Dim comparelevel As SquareBundleLevel
        Dim compareLargeLevel As SquareBundleLevel
        Dim piece As SquareBundlePiece

        Dim scoreTest As SquareBundleLevel

        Dim score1 As Double
        Dim score2 As Double
        Dim score3 As Double
        Dim score4 As Double
        Dim score5 As Double

        Dim scoreComplexStart As Double
        Dim scoreComplexEnd As Double

        ' scoreTest and comparelevel each hold a 1200 piece and are passed to ScoreLevel, while
        ' level is the one being scored against them.
        scoreTest = SquareBundleLevel.GetInstance
        level = SquareBundleLevel.GetInstance
        level.Overhang = 150
        level.UnderHang = 250
        comparelevel = SquareBundleLevel.GetInstance
        compareforTwoLevel = SquareBundleLevel.GetInstance

        piece = SquareBundlePiece.GetInstance
        piece.LengthRank = 2
        piece.Length = 1200
        piece.Level = 3
        piece.PlotLabel = "This one"
        piece.PieceID = 60

        ' Clones are added because piece is reused and its Length is changed later; adding piece
        ' itself would change these levels too.
        scoreTest.AddPiece(CType(piece.Clone, SquareBundlePiece))

        comparelevel.AddPiece(CType(piece.Clone, SquareBundlePiece))
        compareforTwoLevel.AddPiece(CType(piece.Clone, SquareBundlePiece))

        piece.Length = 20
        ' level grows from 20 to 100 to 400 in total length, moving closer to the 1200 of the
        ' comparison level, and each step is expected to score higher.
        level.AddPiece(CType(piece.Clone, SquareBundlePiece))
        level.ScoreLevel(comparelevel, scoreTest)
        score1 = level.Score

        piece.Length = 80
        level.AddPiece(CType(piece.Clone, SquareBundlePiece))
        level.ScoreLevel(comparelevel, scoreTest)
        score2 = level.Score
        Assert.Greater(score2, score1)

        piece.Length = 300
        level.AddPiece(CType(piece.Clone, SquareBundlePiece))
        level.ScoreLevel(comparelevel, scoreTest)
        score3 = level.Score
        Assert.Greater(score3, score2)

        piece.Length = 900
        level.AddPiece(CType(piece.Clone, SquareBundlePiece))
        ' Adding 900 and removing the 20 piece at index 0 gives 80 + 300 + 900 = 1280, which is
        ' expected to score higher than 400.
        level.RemovePiece(0)

        level.ScoreLevel(comparelevel, scoreTest)
        score4 = level.Score
        Assert.Greater(score4, score3)

        ' now checking the highest score possible for the level
        scoreComplexStart = score4
        ' Against a 1700 comparison level the same 1280 level must score lower than against 1200,
        ' but still above the earlier shorter totals.
        compareLargeLevel = SquareBundleLevel.GetInstance
        piece.Length = 1700
        compareLargeLevel.AddPiece(CType(piece.Clone, SquareBundlePiece))

        level.ScoreLevel(compareLargeLevel, scoreTest)
        scoreComplexEnd = level.Score
        Assert.Greater(scoreComplexStart, scoreComplexEnd)

        Assert.Greater(scoreComplexEnd, score3)
        Assert.Greater(scoreComplexEnd, score2)
        Assert.Greater(scoreComplexEnd, score1)


        ' and now same level

        level.RemovePiece(0)
        ' Removing the 80 piece leaves 300 + 900 = 1200, the same as the comparison level, and
        ' that match is expected to give exactly 100.
        level.ScoreLevel(comparelevel, scoreTest)

        score5 = level.Score
        Assert.AreEqual(100, score5)

        ' and now to test what happens when the bread pieces are - this introduces an extra piece?
        level.RemovePiece(0)
        ' With the 300 piece removed and 299 added, the level totals 1199; being one short of 1200
        ' must already move the score off 100.
        piece.Length = 299
        level.AddPiece(CType(piece.Clone, SquareBundlePiece))
        level.ScoreLevel(comparelevel, scoreTest)
        Dim score6 As Double

        score6 = level.Score

        Assert.AreNotEqual(100, score6)
        piece.Length = 60
        ' Adding a 60 piece makes 1259 in two pieces, which is expected to score below the 1199
        ' case.
        level.AddPiece(CType(piece.Clone, SquareBundlePiece))
        level.ScoreLevel(comparelevel, scoreTest)

        Dim score7 As Double
        score7 = level.Score
        Assert.Greater(score6, score7)

    End Sub

    <Test()> Public Sub TestSwap()
        Dim level As SquareBundleLevel
        Dim p1 As SquareBundlePiece

        level = SquareBundleLevel.GetInstance
        Me.makePiecesForLevel(level)
        ' Pieces keep insertion order, so index 0 holds the 1200 piece; SwapPieces(1) is expected
        ' to exchange it with the 1201 piece before it.
        p1 = CType(level.Piece(0), SquareBundlePiece)
        Assert.AreEqual(p1.Length, 1200)
        level.SwapPieces(1)
        p1 = CType(level.Piece(0), SquareBundlePiece)
        Assert.AreEqual(p1.Length, 1201)

        ' and now to test out of bounds
        level.SwapPieces(0)
        Assert.AreEqual(7, level.PieceCount)
        level.SwapPieces(level.PieceCount)
        Assert.AreEqual(7, level.PieceCount)
    End Sub


    <Test()> Public Sub TestGetOverHang()
        Dim level As SquareBundleLevel
        Dim compareLevel As SquareBundleLevel
        Dim underLevel As SquareBundleLevel
        Dim diff As Double
        Dim piece As SquareBundlePiece


        ' underLevel is measured against compareLevel and level, which both start with one 1200
        ' piece, while underLevel holds a 1600 piece.
        level = SquareBundleLevel.GetInstance
        underLevel = SquareBundleLevel.GetInstance
        underLevel.Overhang = 150
        underLevel.UnderHang = 250
        compareLevel = SquareBundleLevel.GetInstance
        piece = SquareBundlePiece.GetInstance
        piece.LengthRank = 2
        piece.Length = 1200
        piece.Level = 3
        piece.PlotLabel = "This one"
        piece.PieceID = 60

        level.AddPiece(CType(piece.Clone, SquareBundlePiece))

        compareLevel.AddPiece(CType(piece.Clone, SquareBundlePiece))
        piece.Length = 1600
        underLevel.AddPiece(CType(piece.Clone, SquareBundlePiece))
        ' With no neighbouring levels the expected difference is 0.
        diff = underLevel.getlevelOverHang(Nothing, Nothing)
        Assert.AreEqual(0, diff)
        diff = underLevel.getlevelOverHang(compareLevel, Nothing)
        ' One neighbour of 1200 against 1600 gives 400, whichever argument it is passed in.
        Assert.AreEqual(400, diff)

        diff = underLevel.getlevelOverHang(Nothing, level)
        Assert.AreEqual(400, diff)
        diff = underLevel.getlevelOverHang(compareLevel, level)
        ' With both neighbours passed, the two 400 differences add up to 800.
        Assert.AreEqual(800, diff)

        piece.Length = 800
        level.AddPiece(CType(piece.Clone, SquareBundlePiece))
        compareLevel.AddPiece(CType(piece.Clone, SquareBundlePiece))

        ' Both neighbours now total 2000 against underLevel's 1600, so underLevel is the shorter
        ' one, and the expected difference here is 0.
        diff = underLevel.getlevelOverHang(compareLevel, level)
        Assert.AreEqual(0, diff)

        underLevel.AddPiece(CType(piece.Clone, SquareBundlePiece))
        ' underLevel now totals 2400 against 2000 on each side, which is 400 per neighbour and 800
        ' in all.
        diff = underLevel.getlevelOverHang(compareLevel, level)
        Assert.AreEqual(800, diff)

        piece.Length = 5
        underLevel.AddPiece(CType(piece.Clone, SquareBundlePiece))
        ' With 2405 against 2000 on both sides, the expected 810 is 405 per neighbour.
        diff = underLevel.getlevelOverHang(compareLevel, level)
        Assert.AreEqual(810, diff)

    End Sub

    <Test()> Public Sub TestBundleClone()
        Dim bundle As CutPieceSquareBundle
        Dim clonedBundle As CutPieceSquareBundle

        bundle = CutPieceSquareBundle.GetInstance
        ' Every settable value gets a distinct number so that each one has to be copied for the
        ' asserts to pass.
        bundle.OverHang = 150
        bundle.UnderHang = 250
        bundle.UnitSize = 35
        bundle.BreadPieces = 2
        bundle.Score = 30
        bundle.BreadPiecesWeight = 0.5
        bundle.PerimeterWeight = 0.6
        bundle.UnitSizeWeight = 1

        ' The helper creates 21 levels, one per piece, with scores 0, 1, 4 up to 400.
        Me.makeLevelsForBundle(bundle)

        clonedBundle = CType(bundle.Clone, CutPieceSquareBundle)


        Assert.AreNotEqual(bundle, clonedBundle)
        Assert.AreEqual(bundle.OverHang, clonedBundle.OverHang)
        Assert.AreEqual(bundle.UnitSize, clonedBundle.UnitSize)
        Assert.AreEqual(bundle.UnderHang, clonedBundle.UnderHang)
        Assert.AreEqual(bundle.Score, clonedBundle.Score)
        Assert.AreEqual(bundle.BreadPieces, clonedBundle.BreadPieces)
        Assert.AreEqual(bundle.BreadPiecesWeight, clonedBundle.BreadPiecesWeight)
        Assert.AreEqual(bundle.PerimeterWeight, clonedBundle.PerimeterWeight)
        Assert.AreEqual(bundle.UnitSizeWeight, clonedBundle.UnitSizeWeight)

        ' Each cloned level must be a distinct object carrying the same hang and score values.
        For i As Integer = 0 To bundle.LevelCount - 1
            Assert.AreNotEqual(bundle.Levels(i), clonedBundle.Levels(i))
            Assert.AreEqual(bundle.Levels(i).Overhang, clonedBundle.Levels(i).Overhang)
            Assert.AreEqual(bundle.Levels(i).UnderHang, clonedBundle.Levels(i).UnderHang)
            Assert.AreEqual(bundle.Levels(i).Score, clonedBundle.Levels(i).Score)

        Next

    End Sub

    <Test()> Public Sub TestBundleFunctions()

        Dim bundle As CutPieceSquareBundle
        Dim clonedBundle As CutPieceSquareBundle
        Dim oldLevel As SquareBundleLevel
        Dim LevelOne As SquareBundleLevel
        Dim newLevel As SquareBundleLevel
        Dim testLevel As SquareBundleLevel
        Dim movePiece As SquareBundlePiece
        Dim oldPiece As SquareBundlePiece
        Dim oldPiece2 As SquareBundlePiece
        Dim countLevelZeroPiece As Integer
        Dim countLevelOnePiece As Integer

        bundle = CutPieceSquareBundle.GetInstance
        bundle.OverHang = 150
        bundle.UnderHang = 250
        bundle.UnitSize = 35
        bundle.BreadPieces = 2
        bundle.Score = 30

        Me.makeLevelsForBundle(bundle)

        ' Only the clone is changed from here on, so bundle.LevelCount stays 21 and serves as the
        ' baseline for the count checks.
        clonedBundle = CType(bundle.Clone, CutPieceSquareBundle)

        newLevel = SquareBundleLevel.GetInstance
        newLevel.Overhang = clonedBundle.OverHang
        newLevel.UnderHang = clonedBundle.UnderHang

        Me.makePiecesForLevel(newLevel)

        ' AddLevel appends, so the new level must be last, giving 22 levels.
        clonedBundle.AddLevel(newLevel)
        Assert.AreEqual(clonedBundle.Levels(clonedBundle.LevelCount - 1), newLevel)
        Assert.AreEqual(clonedBundle.LevelCount, bundle.LevelCount + 1)

        ' LevelOne is a separate copy of newLevel, so the two can be told apart by reference when
        ' levels are moved.
        LevelOne = CType(newLevel.Clone, SquareBundleLevel)

        clonedBundle.InsertLevel(5, LevelOne)
        Assert.AreEqual(clonedBundle.Levels(5), LevelOne)
        Assert.AreEqual(clonedBundle.LevelCount, bundle.LevelCount + 2)

        ' RemoveLevel returns the level it takes out; moving it from index 5 to 4 must keep the
        ' count at 23.
        oldLevel = CType(clonedBundle.RemoveLevel(5), SquareBundleLevel)
        clonedBundle.InsertLevel(4, oldLevel)
        Assert.AreEqual(clonedBundle.Levels(4), LevelOne)
        Assert.AreEqual(clonedBundle.LevelCount, bundle.LevelCount + 2)

        testLevel = CType(clonedBundle.RemoveLevel(4), SquareBundleLevel)
        Assert.AreEqual(testLevel, LevelOne)
        Assert.AreEqual(clonedBundle.LevelCount, bundle.LevelCount + 1)

        ' Removing the last level gets back newLevel and returns the count to the 21 of the
        ' original.
        testLevel = CType(clonedBundle.RemoveLevel((clonedBundle.LevelCount - 1)), SquareBundleLevel)
        Assert.AreEqual(testLevel, newLevel)
        Assert.AreEqual(clonedBundle.LevelCount, bundle.LevelCount)

        ' and now to add a couple of levels so that we can have a level not at the end
        clonedBundle.InsertLevel(0, newLevel)
        clonedBundle.InsertLevel(1, LevelOne)
        Assert.AreEqual(clonedBundle.LevelCount, bundle.LevelCount + 2)

        ' now to add a piece to the bundle
        movePiece = SquareBundlePiece.GetInstance
        movePiece.LengthRank = 2
        movePiece.Length = 1200
        movePiece.Level = 3
        movePiece.PlotLabel = "This one"
        movePiece.PieceID = 60

        ' AddPiece on the bundle is expected to create a new last level holding only that piece,
        ' making 24 levels.
        clonedBundle.AddPiece(CType(movePiece.Clone, SquareBundlePiece))
        Assert.AreEqual(clonedBundle.LevelCount, bundle.LevelCount + 3)
        Assert.AreEqual(clonedBundle.Levels(clonedBundle.LevelCount - 1).PieceCount, 1)


        countLevelOnePiece = clonedBundle.Levels(1).PieceCount
        ' AddPiece_ToLevel takes the level index first and appends to that level, so level 1 goes
        ' from seven to eight pieces.
        clonedBundle.AddPiece_ToLevel(1, CType(movePiece.Clone, SquareBundlePiece))
        Assert.AreEqual(clonedBundle.Levels(1).PieceCount, countLevelOnePiece + 1)

        ' now to test swaping of the levels
        oldPiece = CType(clonedBundle.Levels(1).Piece(4), SquareBundlePiece)
        oldPiece2 = CType(clonedBundle.Levels(1).Piece(5), SquareBundlePiece)
        ' SwapPiece_OnLevel takes the piece index and then the level index; index 5 on level 1 is
        ' expected to exchange pieces 4 and 5.
        clonedBundle.SwapPiece_OnLevel(5, 1)
        ' in a swap we don't remove or add pieces
        Assert.AreEqual(CType(clonedBundle.Levels(1).Piece(4), SquareBundlePiece), oldPiece2)
        Assert.AreEqual(CType(clonedBundle.Levels(1).Piece(5), SquareBundlePiece), oldPiece)
        Assert.AreEqual(clonedBundle.Levels(1).PieceCount, countLevelOnePiece + 1)

        ' swap last piece on so its the lowr one, last piece doesn't change its level (rank) dont matter
        countLevelOnePiece = clonedBundle.Levels(1).PieceCount
        countLevelZeroPiece = clonedBundle.Levels(0).PieceCount
        oldPiece = CType(clonedBundle.Levels(0).Piece(clonedBundle.Levels(0).PieceCount - 1), SquareBundlePiece)

        ' Level 0 has seven pieces, so index 7 is one past its end; the test expects level 0's
        ' last piece to be replaced while both levels keep their counts, so pieces cross levels
        ' and none are dropped or added.
        clonedBundle.SwapPiece_OnLevel(clonedBundle.Levels(0).PieceCount, 0)
        Assert.AreNotEqual(CType(clonedBundle.Levels(0).Piece(clonedBundle.Levels(0).PieceCount - 1), SquareBundlePiece), oldPiece)
        Assert.AreEqual(countLevelOnePiece, clonedBundle.Levels(1).PieceCount)
        Assert.AreEqual(countLevelZeroPiece, clonedBundle.Levels(0).PieceCount)

        ' now test the pieces coming off the last level to the next level up
        oldPiece = CType(clonedBundle.Levels(0).Piece(clonedBundle.Levels(0).PieceCount - 1), SquareBundlePiece)
        oldPiece2 = CType(clonedBundle.Levels(1).Piece(0), SquareBundlePiece)
        ' Index 0 on level 1 is expected to swap level 1's first piece with level 0's last piece,
        ' again leaving both counts as they were.
        clonedBundle.SwapPiece_OnLevel(0, 1)
        Assert.AreEqual(CType(clonedBundle.Levels(1).Piece(0), SquareBundlePiece), oldPiece)
        Assert.AreEqual(CType(clonedBundle.Levels(0).Piece(clonedBundle.Levels(0).PieceCount - 1), SquareBundlePiece), oldPiece2)
        Assert.AreEqual(countLevelOnePiece, clonedBundle.Levels(1).PieceCount)
        Assert.AreEqual(countLevelZeroPiece, clonedBundle.Levels(0).PieceCount)

    End Sub

    <Test()> Public Sub TestSquarenesScore()
        Dim bundle As CutPieceSquareBundle
        Dim piece As SquareBundlePiece
        Dim newPiece As IPiece
        Dim level As SquareBundleLevel
        Dim score4, score3, score2, score1, scoreMoveDown, scoreBreadPieceScore As Double
        piece = SquareBundlePiece.GetInstance
        piece.LengthRank = 2
        piece.Length = 9000
        piece.Level = 3
        piece.PlotLabel = "This one"
        piece.PieceID = 60
        bundle = CutPieceSquareBundle.GetInstance
        ' Unit-size and bread-piece weights are zero, so only the perimeter weight of 100 affects
        ' the scores in this test.
        bundle.UnitSize = 35
        bundle.OverHang = 500
        bundle.UnderHang = 500
        bundle.PerimeterWeight = 100
        bundle.UnitSizeWeight = 0
        bundle.BreadPiecesWeight = 0

        ' Each AddPiece makes its own level, giving two 9000 levels.
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))

        level = SquareBundleLevel.GetInstance
        Me.makePiecesForLevel(level)

        ' no pieces
        bundle.ScoreBundle()
        ' Two equal 9000 levels are expected to score the full 100 with these weights.
        Assert.AreEqual(100, bundle.Score)

        ' no perimeter defect yet
        bundle.InsertLevel(1, level)
        bundle.ScoreBundle()
        score1 = bundle.Score
        Assert.AreEqual(90, System.Math.Round(score1))

        ' not length defect (unit size 35 and overhang extra piece is a different length than under hand extra piece)
        ' thus perimeter defect
        piece.Length = 1000
        ' Adding 1000 makes the middle level 9421, and the rounded score is expected to rise to
        ' 92.
        bundle.AddPiece_ToLevel(1, CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score2 = bundle.Score
        Assert.AreEqual(92, System.Math.Round(score2))

        ' adding to a new level rather than the one with the length problem
        bundle.insertPiece_ToNewLevel(2, CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        scoreMoveDown = bundle.Score
        Assert.Greater(score1, scoreMoveDown)
        Assert.Greater(score2, scoreMoveDown)

        ' lengths and perimeter now due to overhang and underhang defect
        piece.Length = 4000
        ' A 4000 level is appended after the 9000 level, and the score is expected to drop again.
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score3 = bundle.Score
        Assert.Greater(scoreMoveDown, score3)


        ' lengths, perimeter and bread Pieces due to breadpiecedefect
        piece.Length = 3000
        ' The 3000 piece goes on a new level at index 5; score4 is recorded for the comparison
        ' after the move below.
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score4 = bundle.Score

        ' and now just move one up
        newPiece = bundle.RemoveLevel(5).Piece(0)
        bundle.AddPiece_ToLevel(2, newPiece)
        bundle.ScoreBundle()
        scoreBreadPieceScore = bundle.Score

        Assert.Greater(scoreBreadPieceScore, score4)

    End Sub

    <Test()> Public Sub TestOverallScore()
        Dim bundle As CutPieceSquareBundle
        Dim piece As SquareBundlePiece
        Dim newPiece As IPiece
        Dim level As SquareBundleLevel
        Dim score1, score2, score3, score4, score5, score6, score7, score8, score9, score10 As Double

        piece = SquareBundlePiece.GetInstance
        piece.LengthRank = 2
        piece.Length = 9000
        piece.Level = 3
        piece.PlotLabel = "This one"
        piece.PieceID = 60
        bundle = CutPieceSquareBundle.GetInstance
        ' Same layout as the perimeter-only test, but with unit size 10 and weights 50, 20 and 30.
        bundle.UnitSize = 10
        bundle.OverHang = 500
        bundle.UnderHang = 500
        bundle.PerimeterWeight = 50
        bundle.UnitSizeWeight = 20
        bundle.BreadPiecesWeight = 30

        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))

        level = SquareBundleLevel.GetInstance
        Me.makePiecesForLevel(level)

        ' no pieces
        bundle.ScoreBundle()
        ' With these weights the two equal 9000 levels are expected to score 50, where perimeter
        ' weight 100 alone gave 100.
        Assert.AreEqual(50, bundle.Score)

        ' no perimeter defect yet
        bundle.InsertLevel(1, level)
        bundle.ScoreBundle()
        score1 = bundle.Score
        ' The 8421 middle level is expected to round to 45, and after growing to 9421 it is
        ' expected to round to 46.
        Assert.AreEqual(45, System.Math.Round(score1))

        ' not length defect (unit size 10 and overhang extra piece is a different length than under hand extra piece)
        ' thus perimeter defect
        piece.Length = 1000
        bundle.AddPiece_ToLevel(1, CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score3 = bundle.Score
        Assert.AreEqual(46, System.Math.Round(score3))

        ' adding to a new level rather than the one with the length problem
        bundle.insertPiece_ToNewLevel(2, CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score4 = bundle.Score
        ' we get a complex score here so I can't easily predict the real true value of moving the piece to the second level.
        ' I mean I could do the code but I felt safer and less intensive in catering for the perimeter defect which does change with predicatbly but not easily predicted

        Assert.Less(score4, 84)

        ' lengths and perimeter now due to overhang and underhang defect
        piece.Length = 4000
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score5 = bundle.Score
        Assert.Less(score5, score4)

        ' lengths, perimeter and bread Pieces due to breadpiecedefect
        piece.Length = 3000
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score6 = bundle.Score

        ' The 3000 level appended after the 4000 level is expected to raise the score here.
        Assert.Greater(score6, score5)


        ' now to check for pieces too small - lets just make this a bigger bundle and then add lots of piece
        ' to check

        ' and now just move one up
        newPiece = bundle.RemoveLevel(5).Piece(0)
        bundle.AddPiece_ToLevel(2, newPiece)
        bundle.ScoreBundle()

        score7 = bundle.Score
        Assert.Greater(score7, score6)

        ' Five more 3000 levels go on at indexes 5 to 9, and a sixth goes on at index 10 below;
        ' each step is expected to raise the score.
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score8 = bundle.Score
        Assert.Greater(score8, score7)

        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))

        bundle.ScoreBundle()
        score9 = bundle.Score
        Assert.Greater(score9, score8)

        'so far the scores would have gone down over the most part but that is the way that we wanted to go
        piece.Length = 8600
        ' A closing 8600 level lowers the score, then 9200 and 9600 levels are each expected to
        ' raise it again.
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score10 = bundle.Score

        Assert.Less(score10, score9)

        piece.Length = 9200
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        ' Scores from here on are rounded before they are compared, so equal rounded values would
        ' fail the strict comparisons.
        score1 = System.Math.Round(bundle.Score)

        Assert.Greater(score1, score10)

        piece.Length = 9600
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score2 = System.Math.Round(bundle.Score)

        Assert.Greater(score2, score1)

        piece.Length = 9600
        ' Inserting 9600 at index 0 shifts every level down one, which puts the six 3000 levels at
        ' indexes 6 to 11.
        bundle.insertPiece_ToNewLevel(0, CType(piece.Clone, SquareBundlePiece))
        bundle.ScoreBundle()
        score3 = System.Math.Round(bundle.Score)
        ' Moving the 3000 level at index 6 onto index 5 makes that level 7000; the next moves
        ' build two 6000 levels at indexes 6 and 7.
        newPiece = bundle.RemoveLevel(6).Piece(0)
        bundle.AddPiece_ToLevel(5, newPiece)
        bundle.ScoreBundle()

        score4 = System.Math.Round(bundle.Score)
        newPiece = bundle.RemoveLevel(7).Piece(0)

        bundle.AddPiece_ToLevel(6, newPiece)

        bundle.ScoreBundle()

        score5 = System.Math.Round(bundle.Score)
        newPiece = bundle.RemoveLevel(8).Piece(0)
        bundle.AddPiece_ToLevel(7, newPiece)
        bundle.ScoreBundle()
        score6 = System.Math.Round(bundle.Score)
        Assert.Greater(score6, score5)


        ' the score should be lower when we move it up to the next level

        newPiece = bundle.RemoveLevel(8).Piece(0)
        bundle.AddPiece_ToLevel(7, newPiece)
        bundle.ScoreBundle()
        score7 = System.Math.Round(bundle.Score)
        Assert.Greater(score7, score6)


    End Sub


    <Test()> Public Sub TestGoingFromOneLevel_ToTwoLevels()
        Dim bundle As CutPieceSquareBundle
        Dim piece As SquareBundlePiece
        Dim level As SquareBundleLevel
        Dim score1, score2 As Double

        piece = SquareBundlePiece.GetInstance
        piece.LengthRank = 2
        piece.Length = 500
        piece.Level = 3
        piece.PlotLabel = "This one"
        piece.PieceID = 60
        bundle = CutPieceSquareBundle.GetInstance
        bundle.UnitSize = 10
        bundle.OverHang = 500
        bundle.UnderHang = 500
        bundle.PerimeterWeight = 50
        bundle.UnitSizeWeight = 20
        bundle.BreadPiecesWeight = 30


        level = SquareBundleLevel.GetInstance
        Me.makePiecesForLevel(level)
        ' The bundle starts as one 8421 level made of the helper's seven pieces.
        bundle.AddLevel(level)

        bundle.ScoreBundle()
        score1 = bundle.Score

        ' AddPiece puts the 500 piece on a new second level, and the score is expected to rise.
        bundle.AddPiece(CType(piece.Clone, SquareBundlePiece))

        bundle.ScoreBundle()
        score2 = bundle.Score
        Assert.Greater(score2, score1)

    End Sub
    ''' <summary>
    ''' add seven pieces to the level for the testing
    ''' </summary>
    ''' <param name="level"></param>
    ''' <remarks>
    ''' the measurements in terms of perimeter defect are crucial to the tests above.
    ''' each piece adds an amount to the perimeter defect as each piece is off equal amount from next one
    ''' </remarks>
    Private Sub makePiecesForLevel(ByRef level As SquareBundleLevel)
        ' Lengths run from 1200 to 1206, ranks from 2 to 8, levels from 3 to 9 and ids from 60 to
        ' 66; the 1200 and 1206 values and the 8421 total are what the asserts above depend on.
        Dim piece As SquareBundlePiece
        Dim multiFactor As Integer

        ' to make each piece slightly different from the next one
        multiFactor = 1
        For i As Integer = 0 To 6
            piece = SquareBundlePiece.GetInstance
            piece.LengthRank = 2 + multiFactor * i
            piece.Length = 1200 + multiFactor * i
            piece.Level = 3 + multiFactor * i
            piece.PlotLabel = "This is piece " & i
            piece.PieceID = 60 + multiFactor * i
            ' Each loop pass creates a fresh instance, so the seven pieces are separate objects.
            level.AddPiece(piece)
        Next

    End Sub

    ''' <summary>
    ''' Adds 21 pieces of lengths 1200 down to 1180, each on its own new level, and gives level i
    ''' the score i squared.
    ''' </summary>
    Private Sub makeLevelsForBundle(ByRef bundle As CutPieceSquareBundle)
        Dim piece As SquareBundlePiece
        Dim multiFactor As Integer
        ' to make each piece slightly different from the next one
        multiFactor = 1
        For i As Integer = 0 To 20
            piece = SquareBundlePiece.GetInstance
            piece.LengthRank = 2 + multiFactor * i
            piece.Length = 1200 - multiFactor * i
            piece.Level = 3 + multiFactor * i
            piece.PlotLabel = "This is piece " & i
            piece.PieceID = 60 + multiFactor * i
            bundle.AddPiece(piece)
            ' Levels(i) is valid here only because each AddPiece call above appends exactly one
            ' level, so index i is the level just created.
            bundle.Levels(i).Score = i ^ 2
        Next
    End Sub
End Class

''' <summary>
''' Plain holder of four album fields, built only through GetInstance.
''' </summary>
Public Class TestAlbum

    Private _artist As String
    Private _title As String
    Private _composer As String
    Private _isClassical As Boolean

    ''' <summary>
    ''' The private constructor means instances can be made only through GetInstance.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As TestAlbum
        Return New TestAlbum
    End Function

    Public Property Artist() As String
        Get
            Return Me._artist
        End Get
        Set(ByVal Value As String)
            Me._artist = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            Me._title = Value
        End Set
    End Property

    Public Property Composer() As String
        Get
            Return _composer
        End Get
        Set(ByVal Value As String)
            Me._composer = Value
        End Set
    End Property

    Public Property IsClassical() As Boolean
        Get
            Return Me._isClassical
        End Get
        Set(ByVal Value As Boolean)
            Me._isClassical = Value
        End Set
    End Property


End Class
