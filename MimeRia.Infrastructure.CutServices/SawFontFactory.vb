' Creates a built font from a SawFontTypes value. GetFont forms a class name from this namespace
' and the type's Description, then calls that class's public shared GetInstance through
' reflection. GetSawFont then runs Build on the new font with the requested orientation.
#Region " IMPORTS "

Imports System.Reflection
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

#End Region

Public Class SawFontFactory

    Private Sub New()
    End Sub

#Region " SHARED METHODS "

    Public Shared Function GetInstance() As SawFontFactory

        Return New SawFontFactory()

    End Function

#End Region

#Region " IMPLIMENTATION "

    Public Function GetSawFont(ByVal font As SawFontTypes, ByVal _
                               orientation As TextDirections) As ISawFont

        Dim newFont As ISawFont = GetFont(font)
        newFont.Build(orientation)
        Return newFont

    End Function

    ''' <summary>
    ''' Any failure is caught and yields Nothing, for example a Description that names no class here
    ''' or a class without a public shared GetInstance.
    ''' </summary>
    Private Function GetFont(ByVal font As SawFontTypes) As ISawFont


        Try
            Dim fontReference As String = GetType(SawFontFactory).Namespace.ToString() _
                & "." & font.Description
            Dim myFontType As Type = Type.GetType(fontReference)
            Dim fontClassGetInstanceMethod As MethodInfo = _
                            myFontType.GetMethod("GetInstance", BindingFlags.Static Or BindingFlags.Public)
            Return CType(fontClassGetInstanceMethod.Invoke(Nothing, Nothing), ISawFont)
        Catch ex As System.Exception
            Return Nothing
        End Try

    End Function

#End Region

End Class
