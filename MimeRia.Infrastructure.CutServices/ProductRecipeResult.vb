' Groups, under one product key, the recipe result collections and stats added over time; when
' filled by ProductRecipeResults.AddRecipeResults, both lists grow together, so index i in
' StatsArray goes with index i in RecipeResultsArray.
Imports System.Collections

Public Class ProductRecipeResult
    Private _productKey As String
    Private _recipeResultsArray As ArrayList
    Private _statsArray As ArrayList

    Public Property ProductKey() As String
        Get
            ProductKey = _productKey
        End Get
        Set(ByVal Value As String)
            _productKey = Value
        End Set
    End Property

    Public Property RecipeResultsArray() As ArrayList
        Get
            RecipeResultsArray = _recipeResultsArray
        End Get
        Set(ByVal Value As ArrayList)
            _recipeResultsArray = Value
        End Set
    End Property

    Public Property StatsArray() As ArrayList
        Get
            StatsArray = _statsArray
        End Get
        Set(ByVal Value As ArrayList)
            _statsArray = Value
        End Set
    End Property

    ' disallow constructor
    Private Sub New()
    End Sub

    ' GetInstance Factory
    Public Shared Function GetInstance() As ProductRecipeResult
        ' Each call returns a new instance with every field Nothing; the private constructor makes
        ' this the only way to create one.
        GetInstance = New ProductRecipeResult
    End Function

End Class
