Imports System.Drawing

''' <summary>
''' Each piece kind fixes its colour, type and movability in its constructor; instances come
''' only from GetInstance.
''' </summary>
Public Class BlockingPanelData
    Inherits PieceRectangleModel
    ''' <summary>
    ''' Blocking panels are fixed in place, unlike cut, prepull and unoptimized pieces, although the
    ''' public IsMovable setter can still change this after construction.
    ''' </summary>
    Protected Sub New()
        pColor = Color.LightBlue
        pPieceType = PieceRectangleModel.CutPieceType.BlockingPanel
        pisMovable = False
    End Sub
    Public Shared Function GetInstance() As BlockingPanelData
        Return New BlockingPanelData
    End Function

    ''' <summary>
    ''' This label does not depend on the piece length.
    ''' </summary>
    Protected Overrides Function getPlotLabel() As String
        Dim label As String = BlockingPanelOptionUtil.GetBlockingPanelLabel()
        ' The trim runs on every PlotLabel read, so a later change to Rectangle gives a different
        ' cut of the same text.
        label = AdjustPlotLabelToFitInRectangle(label)
        Return label
    End Function

End Class
''' <summary>
''' Cut pieces are movable, and their label is the inherited Length passed through
''' GetActualFeetLength, then trimmed to the rectangle width.
''' </summary>
Public Class CutPieceData
    Inherits PieceRectangleModel
    Protected Sub New()
        pColor = Color.BurlyWood
        pPieceType = PieceRectangleModel.CutPieceType.CutPiece
        pisMovable = True
    End Sub
    Public Shared Function GetInstance() As CutPieceData
        Return New CutPieceData
    End Function

    Protected Overrides Function getPlotLabel() As String

        Dim label As String = BlockingPanelOptionUtil.GetActualFeetLength(Length)
        label = AdjustPlotLabelToFitInRectangle(label)
        Return label

    End Function

End Class

''' <summary>
''' Drops are fixed in place, and their label comes from the elrotix label helper with the length
''' instead of the plain length text.
''' </summary>
Public Class DropPieceData
    Inherits PieceRectangleModel
    Protected Sub New()
        pColor = Color.Gray
        pPieceType = PieceRectangleModel.CutPieceType.Drops
        pisMovable = False
    End Sub
    Public Shared Function GetInstance() As DropPieceData
        Return New DropPieceData
    End Function

    Protected Overrides Function getPlotLabel() As String

        Dim label As String = BlockingPanelOptionUtil.GetElrotixPlotLabel(Length)
        label = AdjustPlotLabelToFitInRectangle(label)
        Return label
    End Function

End Class
''' <summary>
''' Inventory pieces share the cut piece label but are fixed in place; pIsInventory is not set here,
''' so IsInventory stays False until a caller sets it.
''' </summary>
Public Class InventoryPieceData
    Inherits PieceRectangleModel
    Protected Sub New()
        pColor = Color.LightGreen
        pPieceType = PieceRectangleModel.CutPieceType.Inventory
        pisMovable = False
    End Sub
    Public Shared Function GetInstance() As InventoryPieceData
        Return New InventoryPieceData
    End Function

    Protected Overrides Function getPlotLabel() As String
        Dim label As String = BlockingPanelOptionUtil.GetActualFeetLength(Length)
        label = AdjustPlotLabelToFitInRectangle(label)
        Return label
    End Function

End Class
''' <summary>
''' Maps a piece type to its plot model.
''' </summary>
Public Class PieceRectangleFactory
    ''' <summary>
    ''' Each GetInstance call below returns a new factory, and the factory holds no state between
    ''' calls.
    ''' </summary>
    Private Sub New()
        ' does nothing
    End Sub
    Public Shared Function GetInstance() As PieceRectangleFactory
        Return New PieceRectangleFactory
    End Function

    ''' <summary>
    ''' Each call returns a new model, so setting Rectangle or Product on one result never touches
    ''' another. Example: CutPieceType.Prepull yields a movable PrepullPieceData coloured orange.
    ''' </summary>
    Public Function BuildPieceRectangle(ByVal pieceType As PieceRectangleModel.CutPieceType) As PieceRectangleModel
        Dim pieceRectangle As PieceRectangleModel
        Select Case pieceType
            Case PieceRectangleModel.CutPieceType.BlockingPanel
                pieceRectangle = BlockingPanelData.GetInstance
            Case PieceRectangleModel.CutPieceType.CutPiece
                pieceRectangle = CutPieceData.GetInstance
            Case PieceRectangleModel.CutPieceType.Drops
                pieceRectangle = DropPieceData.GetInstance
            Case PieceRectangleModel.CutPieceType.Inventory
                pieceRectangle = InventoryPieceData.GetInstance
            Case PieceRectangleModel.CutPieceType.Prepull
                pieceRectangle = PrepullPieceData.GetInstance
            Case PieceRectangleModel.CutPieceType.Unoptimized
                pieceRectangle = UnoptimizedPieceData.GetInstance
            ' Waste and any value outside the listed types both get a waste piece.
            Case Else
                pieceRectangle = WastePieceData.GetInstance
        End Select
        Return pieceRectangle
    End Function


End Class
''' <summary>
''' Base for the plotted rectangles. Length comes from PieceBase. PlotLabel is built again on
''' every read, so it follows the current Rectangle width.
''' </summary>
Public MustInherit Class PieceRectangleModel
    Inherits PieceBase
    Implements IPieceModel

    ''' <summary>
    ''' The default is the all-zero Rectangle, which AdjustPlotLabelToFitInRectangle treats as
    ''' unset, so labels stay whole until a rectangle is assigned.
    ''' </summary>
    Protected prectangle As Rectangle
    Protected pColor As Color
    Protected pisMovable As Boolean
    Protected pisPrepull As Boolean
    Protected pIsInventory As Boolean
    Protected pProduct As Product
    Protected pPieceType As PieceRectangleModel.CutPieceType
    ''' <summary>
    ''' Used only to estimate label width; nothing is drawn with it here.
    ''' </summary>
    Protected Shared sInvFont As New Font("Arial", 8.0F)

    ''' <summary>
    ''' Members take the values 0 to 6 in declaration order; Waste, the last, is also what the
    ''' factory builds for any value it does not list.
    ''' </summary>
    Public Enum CutPieceType
        CutPiece
        BlockingPanel
        Drops
        Prepull
        Inventory
        Unoptimized
        Waste
    End Enum

    ''' <summary>
    ''' PlotLabel calls this on every read with no caching, so each kind builds its text fresh from
    ''' Length and the current Rectangle.
    ''' </summary>
    Protected MustOverride Function getPlotLabel() As String

    Public Property Rectangle() As Rectangle Implements IPieceModel.Rectangle
        Get
            Return prectangle
        End Get
        Set(ByVal value As Rectangle)
            prectangle = value
        End Set
    End Property

    ''' <summary>
    ''' Color and PieceType have no setter; only the subclass constructors fix them, through pColor
    ''' and pPieceType.
    ''' </summary>
    Public ReadOnly Property Color() As Color Implements IPieceModel.Color
        Get
            Return pColor
        End Get

    End Property

    Public Property IsMovable() As Boolean Implements IPieceModel.IsMovable
        Get
            Return pisMovable
        End Get
        Set(ByVal value As Boolean)
            pisMovable = value
        End Set
    End Property

    Public Property IsPrepull() As Boolean Implements IPieceModel.IsPrepull
        Get
            Return pisPrepull
        End Get
        Set(ByVal value As Boolean)
            pisPrepull = value
        End Set
    End Property

    Public Property IsInventory() As Boolean Implements IPieceModel.IsInventory
        Get
            Return pIsInventory
        End Get
        Set(ByVal value As Boolean)
            pIsInventory = value
        End Set
    End Property

    Public Property Product() As Product Implements IPieceModel.Product
        Get
            Return pProduct
        End Get
        Set(ByVal value As Product)
            pProduct = value
        End Set
    End Property

    Public ReadOnly Property PieceType() As PieceRectangleModel.CutPieceType Implements IPieceModel.PieceType
        Get
            Return pPieceType
        End Get
    End Property

    Public ReadOnly Property PlotLabel() As String Implements IPieceModel.PlotLabel
        Get
            Return getPlotLabel()
        End Get
    End Property

    ''' <summary>
    ''' Gives two lines split by Environment.NewLine, first the piece length and then boardLength,
    ''' both through GetActualFeetLength. None of the kinds in this file override it, so a waste
    ''' piece still reports its lengths even though its plot label is empty.
    ''' </summary>
    Public Overridable Function GetPieceInfo(ByVal boardLength As Double) As String Implements IPieceModel.GetPieceInfo
        Dim sb As New System.Text.StringBuilder
        sb.Append("Piece Length: ")
        sb.Append(BlockingPanelOptionUtil.GetActualFeetLength(Length))
        sb.Append(System.Environment.NewLine)
        sb.Append("Board Length: ")
        sb.Append(BlockingPanelOptionUtil.GetActualFeetLength(boardLength))
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Treats each character as one font size wide. Example: an 8 point font and a 40 pixel
    ''' wide rectangle allow 5 characters, so a 6 character label is cut to 5.
    ''' </summary>
    Protected Function AdjustPlotLabelToFitInRectangle(ByVal label As String) As String
        ' An unset (all-zero) rectangle or a zero width leaves the label whole.
        If Not Rectangle = Nothing Then
            ' Width is estimated as label length times the font size, so an empty label never
            ' exceeds the rectangle and comes back unchanged.
            If (label.Length * sInvFont.SizeInPoints) > Rectangle.Width Then
                If Rectangle.Width > 0 Then
                    ' The kept count is rounded, but never exceeds the label length, because
                    ' this branch runs only when the label is too wide.
                    label = label.Substring(0, CInt(CSng(Rectangle.Width / sInvFont.SizeInPoints)))
                End If
            End If
        End If
        Return label
    End Function

End Class

''' <summary>
''' Prepull pieces are movable; pisPrepull is not set here, so IsPrepull reads False until a caller
''' sets it, even on this kind.
''' </summary>
Public Class PrepullPieceData
    Inherits PieceRectangleModel
    Protected Sub New()
        pColor = Color.Orange
        pPieceType = PieceRectangleModel.CutPieceType.Prepull
        pisMovable = True
    End Sub
    Public Shared Function GetInstance() As PrepullPieceData
        Return New PrepullPieceData
    End Function

    Protected Overrides Function getPlotLabel() As String
        ' The suffix is added before trimming, so on a narrow rectangle it is the first text cut
        ' away. Example: an 80 pixel width keeps 10 characters, which drops most of the suffix
        ' once the length text is a few characters long.
        Dim label As String = BlockingPanelOptionUtil.GetActualFeetLength(Length) & "  Prepull"
        label = AdjustPlotLabelToFitInRectangle(label)
        Return label
    End Function

End Class
''' <summary>
''' Unoptimized pieces are movable and yellow, and their label marks the length as not optimized.
''' </summary>
Public Class UnoptimizedPieceData
    Inherits PieceRectangleModel

    Protected Sub New()
        pColor = Color.Yellow
        pPieceType = PieceRectangleModel.CutPieceType.Unoptimized
        pisMovable = True
    End Sub
    Public Shared Function GetInstance() As UnoptimizedPieceData
        Return New UnoptimizedPieceData
    End Function

    Protected Overrides Function getPlotLabel() As String

        ' The three spaces count toward the width like any other character, so they take room from
        ' the visible text when the label is trimmed.
        Dim label As String = BlockingPanelOptionUtil.GetActualFeetLength(Length) & "   not opt!"
        label = AdjustPlotLabelToFitInRectangle(label)
        Return label
    End Function

End Class
''' <summary>
''' Waste pieces are red and fixed in place, and they carry the empty label shown below.
''' </summary>
Public Class WastePieceData
    Inherits PieceRectangleModel
    Protected Sub New()
        pColor = Color.Red
        pPieceType = PieceRectangleModel.CutPieceType.Waste
        pisMovable = False
    End Sub
    Public Shared Function GetInstance() As WastePieceData
        Return New WastePieceData
    End Function

    ''' <summary>
    ''' Waste rectangles carry no text.
    ''' </summary>
    Protected Overrides Function getPlotLabel() As String
        Dim label As String = String.Empty
        Return label
    End Function

End Class
