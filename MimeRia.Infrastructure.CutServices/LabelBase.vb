' Holds the state shared by every label kind: size, text, font, reference position and alignment.
' Each subclass's Build fills it, and callers then read and move it through the ILabel properties.
' Collision testing compares horizontal spans only and requires the configured padding as a gap.
' Alignment moves the reference X from the anchor point to the label's left edge and back. Cloning
' rebuilds the label as a BoardText and copies its placement.
Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Library

Public MustInherit Class LabelBase
    Implements ILabel
    Implements ICloneable

#Region "     Protected Variables     "

    Protected pLabelLength As Double
    Protected pLabelHeight As Double
    Protected pLabelValue As String
    ''' <summary>
    ''' The reference corner starts at 1 until a caller sets it.
    ''' </summary>
    Protected pLabelRefCorner As Integer = 1
    Protected pLabelRefX As Double
    Protected pLabelSecondaryRefX As Double
    Protected pLabelRefY As Double
    Protected pLabelType As LabelTypes
    Protected pLabelFontHeight As Double
    Protected pLabelFontWidth As Double
    Protected pLabelFlex As Double
    Protected pLabelBreaks As Integer = 0
    Protected pIgnoreCollisions As Boolean = False
    Protected pTextDirection As TextDirections = TextDirections.Normal
    Protected pLabelFont As String
    Protected pLabelFontOutputName As String
    ''' <summary>
    ''' Stays Nothing until SetAlignment runs, and also stays Nothing when the description matches
    ''' no alignment.
    ''' </summary>
    Protected pLabelAlignment As LabelAlignmentTypes

#End Region

#Region "     Public Methods     "

    ''' <summary>
    ''' Each subclass fills the protected fields here, and the properties return them without
    ''' recalculating anything.
    ''' </summary>
    Public MustOverride Overloads Sub Build(ByVal thisLabelText As String, ByVal labelFont As SawFontTypes, ByVal textDirection As TextDirections, ByVal labelType As LabelTypes) Implements ILabel.Build

    Public Sub New()
    End Sub

    Public Property LabelLength() As Double Implements ILabel.LabelLength
        Get
            Return pLabelLength
        End Get
        Set(ByVal value As Double)
            pLabelLength = value
        End Set
    End Property

    Public ReadOnly Property LabelHeight() As Double Implements ILabel.LabelHeight
        Get
            Return pLabelHeight
        End Get
    End Property

    Public ReadOnly Property LabelValue() As String Implements ILabel.LabelValue
        Get
            Return pLabelValue
        End Get
    End Property

    Public Property LabelRefCorner() As Integer Implements ILabel.LabelRefCorner
        Get
            Return pLabelRefCorner
        End Get
        Set(ByVal value As Integer)
            pLabelRefCorner = value
        End Set
    End Property

    Public Property LabelRefX() As Double Implements ILabel.LabelRefX
        Get
            Return pLabelRefX
        End Get
        Set(ByVal value As Double)
            pLabelRefX = value
        End Set
    End Property

    Public Property LabelSecondaryRefX() As Double Implements ILabel.LabelSecondaryRefX
        Get
            Return pLabelSecondaryRefX
        End Get
        Set(ByVal value As Double)
            pLabelSecondaryRefX = value
        End Set
    End Property

    Public Property LabelRefY() As Double Implements ILabel.LabelRefY
        Get
            Return pLabelRefY
        End Get
        Set(ByVal value As Double)
            pLabelRefY = value
        End Set
    End Property

    Public ReadOnly Property LabelFontHeight() As Double Implements ILabel.LabelFontHeight
        Get
            Return pLabelFontHeight
        End Get
    End Property

    Public ReadOnly Property LabelFontWidth() As Double Implements ILabel.LabelFontWidth
        Get
            Return pLabelFontWidth
        End Get
    End Property

    Public Property LabelFlex() As Double Implements ILabel.LabelFlex
        Get
            Return pLabelFlex
        End Get
        Set(ByVal value As Double)
            pLabelFlex = value
        End Set
    End Property

    Public ReadOnly Property LabelType() As LabelTypes Implements ILabel.LabelType
        Get
            Return pLabelType
        End Get
    End Property

    Public ReadOnly Property LabelBreaks() As Integer Implements ILabel.LabelBreaks
        Get
            Return pLabelBreaks
        End Get
    End Property

    Public Property IgnoreCollisions() As Boolean Implements ILabel.IgnoreCollisions
        Get
            Return pIgnoreCollisions
        End Get
        Set(ByVal value As Boolean)
            pIgnoreCollisions = value
        End Set
    End Property

    Public Property TextDirection() As TextDirections Implements ILabel.TextDirection
        Get
            Return pTextDirection
        End Get
        Set(ByVal value As TextDirections)
            pTextDirection = value
        End Set
    End Property

    Public Property LabelFont() As String Implements ILabel.LabelFont
        Get
            Return pLabelFont
        End Get
        Set(ByVal value As String)
            pLabelFont = value
        End Set
    End Property

    Public Property LabelFontOutputName() As String Implements ILabel.LabelFontOutputName
        Get
            Return pLabelFontOutputName
        End Get
        Set(ByVal value As String)
            pLabelFontOutputName = value
        End Set
    End Property


    ''' <summary>
    ''' Returns the alignment's description text, or an empty string when no alignment is set.
    ''' </summary>
    Public ReadOnly Property LabelAlignment() As String Implements ILabel.LabelAlignment
        Get
            If pLabelAlignment Is Nothing Then Return String.Empty
            Return pLabelAlignment.Description
        End Get
    End Property

    ''' <summary>
    ''' Treats each label as the span from RefX to RefX plus LabelLength, rounded to two decimals,
    ''' and ignores Y. The labels are apart only when the second lies wholly left of the first with
    ''' at least the padding to spare, or wholly right of it by at least the padding; either
    ''' IgnoreCollisions flag forces False. Example: with the first label at 10 to 15 and padding 1,
    ''' a second label at 0 to 8 is clear because 9 is at most 10, but one at 0 to 9.5 collides.
    ''' </summary>
    Public Function IntersectsWith(ByRef secondLabel As ILabel) As Boolean Implements ILabel.IntersectsWith

        Dim intBegin1 As Double = Math.Round(LabelRefX, 2)
        Dim intEnd1 As Double = Math.Round(LabelRefX + LabelLength, 2)
        Dim intBegin2 As Double = Math.Round(secondLabel.LabelRefX, 2)
        Dim intEnd2 As Double = Math.Round(secondLabel.LabelRefX + secondLabel.LabelLength, 2)
        Dim padding As Double = CType(ConfigValueFacade.GetInstance.GetConfigValue( _
                                        Configs.LabelPadding.Name).Value, Double)

        Return Not ((intBegin2 + padding <= intBegin1 And intEnd2 + padding <= intBegin1) _
            Or (intBegin2 >= intEnd1 + padding And intEnd2 >= intEnd1 + padding) _
            Or (Me.IgnoreCollisions) Or secondLabel.IgnoreCollisions)

    End Function

    ''' <summary>
    ''' Matches the description against the LabelAlignmentTypes entries and moves RefX from the
    ''' anchor to the left edge. Center subtracts half the length, Right subtracts the whole length,
    ''' and Left or no match leaves RefX alone. Example: RefX 100 with length 20 becomes 90 when
    ''' centered or 80 when right-aligned. Each call shifts again, so the length must be final
    ''' before calling.
    ''' </summary>
    Public Sub SetAlignment(ByVal alignment As String) Implements ILabel.SetAlignment
        Me.pLabelAlignment = LabelAlignmentTypes.MatchDesc(alignment)
        If Me.pLabelAlignment Is LabelAlignmentTypes.Center Then
            Me.pLabelRefX -= Me.pLabelLength / 2.0
        ElseIf Me.pLabelAlignment Is LabelAlignmentTypes.Right Then
            Me.LabelRefX = Me.pLabelRefX - Me.pLabelLength
        End If
    End Sub

    ''' <summary>
    ''' Undoes SetAlignment's shift using the current length, turning the left edge back into the
    ''' anchor: 90 with length 20, centered, returns to 100.
    ''' </summary>
    Public Sub AdjustToAlignment() Implements ILabel.AdjustToAlignment

        If Me.pLabelAlignment Is LabelAlignmentTypes.Center Then
            Me.pLabelRefX += Me.pLabelLength / 2.0
        ElseIf Me.pLabelAlignment Is LabelAlignmentTypes.Right Then
            Me.LabelRefX = Me.pLabelRefX + Me.pLabelLength
        End If

    End Sub


    ''' <summary>
    ''' Returns a new BoardText built from this label's text, font (found by name through
    ''' SawFontTypes.MatchDesc), direction and type, so the size and breaks are recomputed from
    ''' config rather than copied. The placement, font names, flex, corner and secondary X are then
    ''' copied over.
    ''' </summary>
    Public Overridable Overloads Function Clone() As Object Implements ICloneable.Clone

        Dim cloneLabel As BoardText = BoardText.GetInstance
        cloneLabel.Build(Me.pLabelValue, SawFontTypes.MatchDesc(Me.pLabelFont), Me.pTextDirection, Me.pLabelType)

        cloneLabel.LabelRefX = Me.pLabelRefX
        cloneLabel.LabelRefY = Me.pLabelRefY
        cloneLabel.TextDirection = Me.pTextDirection
        cloneLabel.LabelFont = Me.pLabelFont
        cloneLabel.LabelFontOutputName = Me.pLabelFontOutputName
        cloneLabel.LabelFlex = Me.pLabelFlex
        cloneLabel.LabelRefCorner = Me.pLabelRefCorner
        cloneLabel.LabelSecondaryRefX = Me.pLabelSecondaryRefX

        Return cloneLabel

    End Function

#End Region

End Class
