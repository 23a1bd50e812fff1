' Formats a collection of RecipeResults as numbered text blocks and can show that text in a dialog
' form on a separate thread. DisplayInForm passes the title and collection to displayForm through
' two private fields, which it sets before it starts the thread that reads them.
Option Explicit On 

Public Class RecipeResultsCollectionDisplay

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As RecipeResultsCollectionDisplay
        Return New RecipeResultsCollectionDisplay
    End Function

    ''' <summary>
    ''' Each item is cast to RecipeResults as the loop runs, so the collection must hold only
    ''' RecipeResults; each one's own ToString supplies the body text.
    ''' </summary>
    Public Function ToString(ByRef recipeResultsCollection As Collection) As String
        Dim sb As New System.Text.StringBuilder
        sb.Append("RecipeResultsCollection begin")
        sb.Append(System.Environment.NewLine)
        sb.Append(System.Environment.NewLine)
        ' Entries are numbered from 1, which matches the 1-based indexing of a VB Collection.
        Dim i As Integer = 1
        For Each rr As RecipeResults In recipeResultsCollection
            sb.Append("#")
            sb.Append(i)
            sb.Append(": ")
            sb.Append(rr.ToString)
            sb.Append(System.Environment.NewLine)
            sb.Append(System.Environment.NewLine)
            i = i + 1
        Next
        sb.Append("end RecipeResultsCollection")
        sb.Append(System.Environment.NewLine)

        Return sb.ToString
    End Function

    ''' <summary>
    ''' displays a form containing the ToString method of this object
    ''' </summary>
    Public Sub DisplayInForm(ByVal title As String, ByRef recipeResultsCollection As Collection)
        _title = title
        _recipeResultsCollection = recipeResultsCollection
        ' The form is shown modally on its own thread, so the caller returns at once; the text is
        ' built on that thread when the form is created.
        Dim t As New Threading.Thread(AddressOf displayForm)
        t.Start()
    End Sub

    Private Sub displayForm()
        Dim f As New FrmRecipeResultsCollection
        f.Text = _title
        f.DisplayText = Me.ToString(_recipeResultsCollection)
        f.ShowDialog()
    End Sub

#Region " private fields "
    Private _title As String
    Private _recipeResultsCollection As Collection
#End Region

End Class
