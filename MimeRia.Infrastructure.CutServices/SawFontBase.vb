' Holds the metrics of a saw label font and computes per-character widths from configuration.
' Build fills width, height, spacing, mark width and output name by calling the five subclass
' setters in that order, and each subclass chooses which configuration entries supply them.
' GetVariableCharWidth returns the plain font width for either vertical direction. Otherwise it
' classifies the character against comma-separated character lists in configuration, one list per
' width type, and looks up the width configured for that type under this font's output name.
' Because that lookup uses OutputName, Build must run before horizontal widths are requested.
#Region " IMPORTS "


Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

#End Region

Public MustInherit Class SawFontBase
    Implements ISawFont

#Region " MEMBERS "
    ''' <summary>
    ''' The subclass setters write these fields. Callers get read-only access, except to the two
    ''' names, which they may also overwrite.
    ''' </summary>
    Protected pFontName As String
    Protected pFontWidth As Double
    Protected pMarkFontWidth As Double
    Protected pFontHeight As Double
    Protected pFontSpacing As Double
    Protected pOutputName As String
#End Region

#Region " PROPERTIES "

    Public ReadOnly Property FontWidth() As Double Implements ISawFont.FontWidth
        Get
            Return pFontWidth
        End Get
    End Property

    Public ReadOnly Property MarkFontWidth() As Double Implements ISawFont.MarkFontWidth
        Get
            Return pMarkFontWidth
        End Get
    End Property

    Public ReadOnly Property FontHeight() As Double Implements ISawFont.FontHeight
        Get
            Return pFontHeight
        End Get
    End Property

    Public ReadOnly Property FontSpacing() As Double Implements ISawFont.FontSpacing
        Get
            Return pFontSpacing
        End Get
    End Property
    Public Property FontName() As String Implements ISawFont.FontName
        Get
            Return pFontName
        End Get

        Set(ByVal Value As String)
            pFontName = Value
        End Set
    End Property

    Public Property OutputName() As String Implements ISawFont.OutputName
        Get
            Return pOutputName
        End Get

        Set(ByVal Value As String)
            pOutputName = Value
        End Set
    End Property

#End Region

#Region "ABSTRACT METHODS"

    Protected MustOverride Sub SetFontWidth(ByVal orientation As TextDirections)
    Protected MustOverride Sub SetFontHeight(ByVal orientation As TextDirections)
    Protected MustOverride Sub SetFontSpacing(ByVal orientation As TextDirections)
    Protected MustOverride Sub SetMarkWidth()
    Protected MustOverride Sub SetOutputName()

#End Region

#Region " VIRTUAL METHODS "

    ''' <summary>
    ''' Each call reruns all five setters, so rebuilding with another orientation replaces every
    ''' metric.
    ''' </summary>
    Public Overridable Sub Build(ByVal orientation As TextDirections) Implements ISawFont.Build
        SetFontWidth(orientation)
        SetFontHeight(orientation)
        SetFontSpacing(orientation)
        SetMarkWidth()
        SetOutputName()

    End Sub

    ''' <summary>
    ''' Any orientation other than the two vertical directions is treated as horizontal.
    ''' </summary>
    Public Overridable Function GetVariableCharWidth(ByVal thisChar As String, _
        ByVal orientation As TextDirections) As Double Implements ISawFont.GetVariableCharWidth

        'HACK: return font width when vertical.
        If orientation Is TextDirections.VerticalLeft OrElse _
            orientation Is TextDirections.VerticalRight Then
            Return pFontWidth
        End If

        'it is not vertical: pass to helper function.
        Return GetCharWidth(GetCharWidthType(thisChar))

    End Function

#End Region

#Region " SHARED METHODS "

    ''' <summary>
    ''' Rereads and resplits the configuration list for every width type on each call, and the first
    ''' type whose list holds an entry exactly equal to thisChar wins. For example, if some type's
    ''' list is "A,B", then "B" matches that type. If no list matches, the type named by the
    ''' DefaultCharWidth setting is returned.
    ''' </summary>
    Protected Function GetCharWidthType(ByVal thisChar As String) As SawFontWidthTypes
        'get charactor width TYPE (see constant file or WideChar config setting string for descriptions
        Dim widthTypes As System.Collections.IEnumerator = SawFontWidthTypes.Elements()
        While widthTypes.MoveNext()
            Dim sawFontType As SawFontWidthTypes = CType(widthTypes.Current, SawFontWidthTypes)

            'Zero relative array of characters for this type
            Dim config As String
            config = ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.WideChars.MatchString( _
                            sawFontType.ToString & "Chars").Name).Value
            ' Entries are split on commas without trimming, so a space after a comma becomes part
            ' of the next entry.
            Dim charArray As Array = Split(config, ",")

            'convert HTML charactors to viewable chars
            Me.ConvertSpecialChars(charArray)

            'find the sawFontType for this character
            For Each myChar As String In charArray
                If myChar.Equals(thisChar) Then Return sawFontType
            Next
        End While

        'found nothing; default
        Return SawFontWidthTypes.MatchDesc(ConfigValueFacade.GetInstance().GetConfigValue( _
                                           Constants.Configs.DefaultCharWidth.Name).Value)
    End Function

    ''' <summary>
    ''' Replaces in place every entry written as a conversion-type name in square brackets with that
    ''' type's Description. Other entries are left as they are.
    ''' </summary>
    Protected Sub ConvertSpecialChars(ByRef charArray As Array)
        'swap viewable chars to sawable chars
        Dim conversionTypes As System.Collections.IEnumerator
        For x As Integer = 0 To charArray.GetUpperBound(0)
            conversionTypes = FontCharacterConversionTypes.Elements()
            While conversionTypes.MoveNext()
                If CStr(charArray(x)).Equals("[" & CType(conversionTypes.Current, FontCharacterConversionTypes).ToString & "]") Then
                    charArray(x) = CType(conversionTypes.Current, FontCharacterConversionTypes).Description()
                End If
            End While
        Next

    End Sub

    ''' <summary>
    ''' Builds the configuration key from the output name, the literal "Width" and the width-type
    ''' name. For output name "X" and width type "Y" it reads the WideChars entry matched by
    ''' "XWidthY" and converts its value with CDbl.
    ''' </summary>
    Protected Function GetCharWidth(ByVal thisWidthType As SawFontWidthTypes) As Double
        'convert width-types to actual width values, from physical config classes

        Return CDbl(ConfigValueFacade.GetInstance().GetConfigValue( _
                                Constants.Configs.WideChars.MatchString(OutputName & "Width" & _
                                thisWidthType.ToString).Name).Value)

    End Function

#End Region

    
End Class
