''' <summary>
''' Single text label: its length, height, reference corner and coordinates, font metrics and names,
''' type, breaks, flex and alignment. Build creates it from text, a font, a direction and a type,
''' IntersectsWith tests overlap with another label, and SetAlignment followed by AdjustToAlignment
''' positions it.
''' </summary>
Public Interface ILabel


    Property LabelLength() As Double
    ReadOnly Property LabelHeight() As Double
    ReadOnly Property LabelValue() As String
    Property LabelRefCorner() As Integer
    Property LabelRefX() As Double
    Property LabelSecondaryRefX() As Double
    Property LabelRefY() As Double
    ReadOnly Property LabelFontHeight() As Double
    ReadOnly Property LabelFontWidth() As Double
    Property LabelFlex() As Double
    ReadOnly Property LabelType() As LabelTypes
    ReadOnly Property LabelBreaks() As Integer
    Property IgnoreCollisions() As Boolean
    ''' <summary>
    ''' This property is typed TextDirections, while IBoardLabeler.TextDirection is a String, so
    ''' values passed between them need converting.
    ''' </summary>
    Property TextDirection() As TextDirections
    Property LabelFont() As String
    Property LabelFontOutputName() As String
    ''' <summary>
    ''' The alignment is read-only here, so SetAlignment is the only way through this interface to
    ''' change it.
    ''' </summary>
    ReadOnly Property LabelAlignment() As String


    ''' <summary>
    ''' The font arrives as a SawFontTypes value, while LabelFont and LabelFontOutputName are
    ''' separate String properties.
    ''' </summary>
    Sub Build(ByVal thisLabelText As String, _
                ByVal font As SawFontTypes, _
                    ByVal textDirection As TextDirections, _
                      ByVal labelType As LabelTypes)

    ''' <summary>
    ''' secondLabel is ByRef, so an implementation could replace the caller's reference as well as
    ''' read it.
    ''' </summary>
    Function IntersectsWith(ByRef secondLabel As ILabel) As Boolean

    Sub SetAlignment(ByVal alignment As String)

    Sub AdjustToAlignment()

End Interface
