' Converts between the grid's bundle models and the CutPieceSquareBundle form that the squaring
' code works on. The methods that build square bundles copy the AutoSortDataModel weights and hang
' limits into each bundle, and copy every level's pieces into new SquareBundlePiece objects. The
' reverse methods walk the square bundle's levels back into a MasterCutPiecePattern of
' BundlePieceData. Only Length, PieceID and PlotLabel travel in either direction, plus a 1-based
' Level on the way back, so no other piece data survives a round trip.
Option Strict On
Option Explicit On 

Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class SquareBundleAdapter

  Private Sub New()

  End Sub
  Public Shared Function GetInstance() As SquareBundleAdapter
    Return New SquareBundleAdapter
  End Function

  ''' <summary>
  ''' Takes data from data grid and creates bundles
  ''' </summary>
  ''' <param name="bundles">Miniload bundles from data grid</param>
  ''' <returns>Array of squared bundles</returns>
  Public Function AdaptBundleCollection_ToSquareBundleArray(ByVal bundles As Collection, _
                                                           ByVal unitSize As Integer, _
                                                           ByVal autoSortData As AutoSortDataModel) As ArrayList

    Dim trackIX As Integer
    Dim bundlesToSquare As New ArrayList
    For Each bundleDataModel As BundleDataModel In bundles
      Dim newBundle As CutPieceSquareBundle
      ' Placeholder rows whose BundleID is exactly "New Bundle", and rows with no CutPieceBundle,
      ' produce no output, so the returned list can be shorter than the collection and its indexes
      ' need not match the grid rows.
      If Not bundleDataModel.BundleID.Equals("New Bundle") Then
        newBundle = CutPieceSquareBundle.GetInstance
        newBundle.UnitSize = unitSize
        ' The grid's SquarenessWeight is stored as the bundle's PerimeterWeight; the same six
        ' settings are copied in AdaptCollectionOfPieces_ToSquareBundleArray and
        ' AdaptRectangleDataModel_ToSquareBundleBundle, so a new setting has to be added in all
        ' three places.
        newBundle.PerimeterWeight = autoSortData.SquarenessWeight
        newBundle.UnitSizeWeight = autoSortData.UnitSizeWeight
        newBundle.BreadPiecesWeight = autoSortData.BreadPiecesWeight
        newBundle.OverHang = autoSortData.Overhang
        newBundle.UnderHang = autoSortData.Underhang

        Dim opqBundle As RenvoRaPiecePattern = bundleDataModel.CutPieceBundle
        If Not opqBundle Is Nothing Then

          Dim lq1 As IMultiPieceModel
          Dim pq As IPiece
          ' Levels and the pieces inside them are copied in their original order, so level 0 of
          ' the pattern becomes the bundle's first level.
          For trackIX = 0 To opqBundle.LevelCount - 1
            lq1 = opqBundle.Level(trackIX)
            Dim newlevel As SquareBundleLevel = SquareBundleLevel.GetInstance
            Dim itemTrackIX As Integer
            For itemTrackIX = 0 To lq1.PieceCount - 1
              pq = lq1.Piece(itemTrackIX)
              Dim newPiece As SquareBundlePiece = SquareBundlePiece.GetInstance
              newPiece.Length = pq.Length
              newPiece.PieceID = pq.PieceID
              newPiece.PlotLabel = pq.PlotLabel
              newlevel.AddPiece(newPiece)
            Next
            newBundle.AddLevel(newlevel)
          Next
          bundlesToSquare.Add(newBundle)
        End If
      End If
    Next
    Return bundlesToSquare
  End Function

  ''' <summary>
  ''' Bundle IDs are reassigned by position, starting at 1, whatever IDs the bundles had before:
  ''' three bundles come back as "1", "2" and "3". Every model gets the same image object.
  ''' </summary>
  Public Function AdaptSquareBundleArray_ToBundleCollection(ByVal bundles As ArrayList, ByVal bundleimage As Drawing.Image) As Collection

    Dim newCollection As Collection = New Collection
    Dim bundlenum As Integer = 1
    ' Each element must be a CutPieceSquareBundle, or the For Each cast throws.
    For Each bundle As CutPieceSquareBundle In bundles
      Dim newBundleDataModel As BundleDataModel = BundleDataModel.GetInstance
      newBundleDataModel.BundleID = bundlenum.ToString
      newBundleDataModel.Image = bundleimage
      bundlenum += 1
      Dim opqBundle As MasterCutPiecePattern = MasterCutPiecePattern.GetInstance
      opqBundle.HasNullCutOrders = False

      For trackIX As Integer = 0 To bundle.LevelCount - 1
        Dim lq1 As SquareBundleLevel = bundle.Levels(trackIX)
        For itemTrackIX As Integer = 0 To lq1.PieceCount - 1
          Dim pq As IPiece = lq1.Piece(itemTrackIX)
          Dim newPiece As BundlePieceData = BundlePieceData.GetInstance
          newPiece.Length = pq.Length
          newPiece.PlotLabel = pq.PlotLabel
          newPiece.PieceID = pq.PieceID
          ' Level is 1-based: a piece from level index 0 is tagged Level 1, and one from index 2
          ' is tagged Level 3.
          newPiece.Level = trackIX + 1
          opqBundle.AddPiece(newPiece)
        Next
        ' AddPieceList is called once per level, after that level's pieces, including for a level
        ' that holds no pieces.
        opqBundle.AddPieceList()
      Next
      newBundleDataModel.CutPieceBundle = opqBundle
      newCollection.Add(newBundleDataModel)
    Next
    Return newCollection
  End Function

  ''' <summary>
  ''' Every piece gets its own level, in collection order, inside a single bundle: five pieces give
  ''' one bundle of five one-piece levels. The result always holds exactly one bundle, and no levels
  ''' are added to it when the collection is empty.
  ''' </summary>
  Public Function AdaptCollectionOfPieces_ToSquareBundleArray(ByVal pieces As Collection, _
                                                             ByVal unitSize As Integer, _
                                                           ByVal autoSortData As AutoSortDataModel) As ArrayList

    Dim bundle As New ArrayList
    Dim newBundle As CutPieceSquareBundle = CutPieceSquareBundle.GetInstance
    newBundle.UnitSize = unitSize
    newBundle.PerimeterWeight = autoSortData.SquarenessWeight
    newBundle.UnitSizeWeight = autoSortData.UnitSizeWeight
    newBundle.BreadPiecesWeight = autoSortData.BreadPiecesWeight
    newBundle.OverHang = autoSortData.Overhang
    newBundle.UnderHang = autoSortData.Underhang

    Dim piece As IPiece
    For Each piece In pieces
      Dim newlevel As SquareBundleLevel = SquareBundleLevel.GetInstance
      Dim newPiece As SquareBundlePiece = SquareBundlePiece.GetInstance
      newPiece.Length = piece.Length
      newPiece.PieceID = piece.PieceID
      newPiece.PlotLabel = piece.PlotLabel
      newlevel.AddPiece(newPiece)
      newBundle.AddLevel(newlevel)
    Next
    bundle.Add(newBundle)
    Return bundle
  End Function

  Public Function AdaptRectangleDataModel_ToSquareBundleBundle(ByVal recData As MasterCutPiecePattern, _
                                                               ByVal unitSize As Integer, _
                                                               ByVal autoSortData As AutoSortDataModel) As CutPieceSquareBundle

    Dim bundle As CutPieceSquareBundle = CutPieceSquareBundle.GetInstance
    bundle.UnitSize = unitSize
    bundle.PerimeterWeight = autoSortData.SquarenessWeight
    bundle.UnitSizeWeight = autoSortData.UnitSizeWeight
    bundle.BreadPiecesWeight = autoSortData.BreadPiecesWeight
    bundle.OverHang = autoSortData.Overhang
    bundle.UnderHang = autoSortData.Underhang

    ' When recData is Nothing the configured bundle is still returned, with no levels added.
    If Not recData Is Nothing Then

      Dim i As Integer
      For i = 0 To recData.LevelCount - 1
        ' Add all levels to the bundle
        Dim pieces As IMultiPieceModel = recData.Level(i)
        ' Get the pieces from current level

        Dim newlevel As SquareBundleLevel = SquareBundleLevel.GetInstance
        Dim itemTrackIX As Integer
        For itemTrackIX = 0 To pieces.PieceCount - 1
          Dim pq As IPiece = pieces.Piece(itemTrackIX)
          Dim newPiece As SquareBundlePiece = SquareBundlePiece.GetInstance
          newPiece.Length = pq.Length
          newPiece.PieceID = pq.PieceID
          newPiece.PlotLabel = pq.PlotLabel
          newlevel.AddPiece(newPiece)
        Next
        bundle.AddLevel(newlevel)
      Next
    End If
    Return bundle
  End Function
  ''' <summary>
  ''' Single-bundle form of the loop in AdaptSquareBundleArray_ToBundleCollection, without the ID
  ''' and image; the bundle argument must not be Nothing.
  ''' </summary>
  Public Function AdaptSquareBundle_ToRectangleDataModel(ByVal bundle As CutPieceSquareBundle) As MasterCutPiecePattern

    Dim opqBundle As MasterCutPiecePattern = MasterCutPiecePattern.GetInstance
    opqBundle.HasNullCutOrders = False

    Dim trackIX As Integer
    For trackIX = 0 To bundle.LevelCount - 1
      Dim lq1 As SquareBundleLevel = bundle.Levels(trackIX)
      Dim itemTrackIX As Integer
      For itemTrackIX = 0 To lq1.PieceCount - 1
        Dim pq As IPiece = lq1.Piece(itemTrackIX)
        Dim newPiece As BundlePieceData = BundlePieceData.GetInstance
        newPiece.Length = pq.Length
        newPiece.PlotLabel = pq.PlotLabel
        newPiece.PieceID = pq.PieceID
        newPiece.Level = trackIX + 1
        opqBundle.AddPiece(newPiece)
      Next
      opqBundle.AddPieceList()
    Next
    Return opqBundle
  End Function


End Class
