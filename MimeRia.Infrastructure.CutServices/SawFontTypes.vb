''' <summary>
''' Typesafe enum base of the saw-font lists: items keep declaration order, with an id (ToString)
''' and a description.
''' </summary>
Public MustInherit Class SawFontEnumBase(Of T As SawFontEnumBase(Of T))
    Private Shared _items As New List(Of T)
    Private _id, _description As String

    Protected Sub New(ByVal id As String, ByVal description As String)
        _id = id
        _description = description
        _items.Add(CType(CObj(Me), T))
    End Sub

    Private Shared Function Items() As List(Of T)
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(T).TypeHandle)
        Return _items
    End Function

    Public Shared Function Elements() As IEnumerator
        Return Items().GetEnumerator()
    End Function

    Public Shared Function MatchStr(ByVal s As String) As T
        Return Items().Find(Function(d) d._id.Equals(s))
    End Function

    Public Shared Function MatchDesc(ByVal s As String) As T
        Return Items().Find(Function(d) d._description.Equals(s))
    End Function

    Public Function Description() As String
        Return _description
    End Function

    Public Overrides Function ToString() As String
        Return _id
    End Function
End Class

''' <summary>
''' The saw fonts; the description is the class that SawFontFactory builds for the font.
''' </summary>
Public Class SawFontTypes
    Inherits SawFontEnumBase(Of SawFontTypes)
    Private Sub New(ByVal id As String, ByVal description As String)
        MyBase.New(id, description)
    End Sub
    Public Shared Small As New SawFontTypes("Small", "SawFontSmall")
    Public Shared Large As New SawFontTypes("Large", "SawFontLarge")
    Public Shared ExtraLarge As New SawFontTypes("ExtraLarge", "SawFontFS32")
    Public Shared Alpine As New SawFontTypes("Alpine", "SawFontAlpine")
End Class

''' <summary>
''' Character width classes of the variable-width fonts, named as in the "&lt;type&gt;Chars" and
''' "&lt;font&gt;Width&lt;type&gt;" settings.
''' </summary>
Public Class SawFontWidthTypes
    Inherits SawFontEnumBase(Of SawFontWidthTypes)
    Private Sub New(ByVal id As String)
        MyBase.New(id, id)
    End Sub
    Public Shared ExtraNarrow As New SawFontWidthTypes("ExtraNarrow")
    Public Shared Narrow As New SawFontWidthTypes("Narrow")
    Public Shared Medium As New SawFontWidthTypes("Medium")
    Public Shared Wide As New SawFontWidthTypes("Wide")
    Public Shared ExtraWide As New SawFontWidthTypes("ExtraWide")
End Class

''' <summary>
''' Bracketed tokens of the character-list settings and the characters they stand for.
''' </summary>
Public Class FontCharacterConversionTypes
    Inherits SawFontEnumBase(Of FontCharacterConversionTypes)
    Private Sub New(ByVal id As String, ByVal description As String)
        MyBase.New(id, description)
    End Sub
    Public Shared comma As New FontCharacterConversionTypes("comma", ",")
    Public Shared doublequote As New FontCharacterConversionTypes("doublequote", """")
    Public Shared ampersand As New FontCharacterConversionTypes("ampersand", "&")
    Public Shared openangle As New FontCharacterConversionTypes("openangle", "<")
    Public Shared closeangle As New FontCharacterConversionTypes("closeangle", ">")
End Class
