Imports System.Xml.XPath
Imports System.Xml
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Soap

''' <summary>
''' Saves and loads a Collection of recipe results as a SOAP-formatted ArrayList, in a file named
''' prepend plus FilenamePostpend.
''' </summary>
Public Class SerializableRecipeResultsCollection
    Public RecipeResultsCollection As Collection
    Public Filename As String
    Public Const FilenamePostpend As String = "_RecipeResultsCollection.soap.xml"

    Private Sub New()
        MyBase.New()
    End Sub

    Public Shared Function GetInstance() As SerializableRecipeResultsCollection
        Return New SerializableRecipeResultsCollection()
    End Function

    ''' <summary>
    ''' FileMode.Create overwrites any existing file before serializing, so a failure partway leaves
    ''' an empty or partial file. The stream is closed on every path and the built path is returned.
    ''' </summary>
    Public Function Serialize(ByVal prepend As String) As String

        Me.BuildFilename(prepend)

        Dim s As New System.IO.FileStream(Me.Filename, System.IO.FileMode.Create)
        Dim Formatter As SoapFormatter
        Formatter = New SoapFormatter

        Try
            ' The Collection is copied into an ArrayList because that is the type written and read
            ' back; every element must be serializable.
            Dim al As New System.Collections.ArrayList(Me.RecipeResultsCollection)
            Formatter.Serialize(s, al)
        Catch ex As SerializationException
            Throw
        Finally
            s.Close()
        End Try

        Return Me.Filename

    End Function

    ''' <summary>
    ''' Opening fails if the file does not exist. The ArrayList read back is copied, in order, into
    ''' a new Collection, which replaces RecipeResultsCollection only when reading succeeds.
    ''' </summary>
    Public Function Deserialize(ByVal prepend As String) As Collection

        Me.BuildFilename(prepend)

        Dim s As New System.IO.FileStream(Me.Filename, System.IO.FileMode.Open)
        Dim RecipeResultsColl As Collection

        Try
            Dim Formatter As New SoapFormatter
            Dim RecipeResultsFamilies As ArrayList = Formatter.Deserialize(s)
            RecipeResultsColl = New Collection
            Dim i As Integer
            For i = 0 To RecipeResultsFamilies.Count - 1
                RecipeResultsColl.Add(RecipeResultsFamilies(i))
            Next

        Catch ex As SerializationException
            Throw
        Finally
            s.Close()
        End Try

        Me.RecipeResultsCollection = RecipeResultsColl
        Return RecipeResultsColl

    End Function

    Private Function BuildFilename(ByVal prepend As String) As String
        Me.Filename = prepend & FilenamePostpend

        Return Me.Filename
    End Function

End Class
