' Keeps a list with one ProductRecipeResult per product key, creating the list on first add.
' AddRecipeResults appends a recipe collection and its stats to the entry for the key, making the
' entry if none exists, and the two Search methods return those per-key lists.
Imports System.Collections
Imports Microsoft.VisualBasic

Public Class ProductRecipeResults
    Private _productRecipeResults As ArrayList

    ' disallow constructor
    Private Sub New()
    End Sub

    ' Public Property Accessors

    Public Property ProductRecipeResults() As ArrayList
        Get
            ProductRecipeResults = _productRecipeResults
        End Get
        Set(ByVal Value As ArrayList)
            _productRecipeResults = Value
        End Set
    End Property

    ' GetInstance Factory
    Public Shared Function GetInstance() As ProductRecipeResults
        ' Each call returns a new, independent instance whose list is Nothing until the first add.
        GetInstance = New ProductRecipeResults
    End Function

    ' Clear all Recipe Results
    Public Sub ClearProductRecipeResults()
        If ProductRecipeResults Is Nothing Then
            Return
        Else
            ' Clear empties the existing list but keeps it, so later adds reuse the same
            ' ArrayList.
            ProductRecipeResults.Clear()
        End If
    End Sub

    Public Function AddRecipeResults(ByVal productKey As String, ByRef recipeResults As Collection, ByVal stats As Object) As Boolean
        ' Search ProductRecipeResults for productKey
        If ProductRecipeResults Is Nothing Then
            ProductRecipeResults = New ArrayList
        End If

        ' Search the productRecipeResults Array List for the productKey
        Dim foundIt As Boolean = False
        Dim pr As ProductRecipeResult
        For Each pr In ProductRecipeResults
            ' Keys compare case-sensitively through Equals called on productKey, so productKey
            ' must not be Nothing, while an entry whose key is Nothing simply never matches.
            If productKey.Equals(pr.ProductKey) Then
                If pr.RecipeResultsArray Is Nothing Then
                    pr.RecipeResultsArray = New ArrayList
                End If
                ' The Collection object itself is added, so later changes to it show through
                ' SearchProductRecipeResults.
                pr.RecipeResultsArray.Add(recipeResults)

                If pr.StatsArray Is Nothing Then
                    pr.StatsArray = New ArrayList
                End If
                pr.StatsArray.Add(stats)


                foundIt = True
                ' Only one entry is ever created per key here, so the first match is the only one.
                Exit For
            End If
        Next


        If foundIt = False Then
            ' create a new ProductRecipeResult
            Dim myProductRecipeResult As ProductRecipeResult = ProductRecipeResult.GetInstance

            'Add the productKey
            myProductRecipeResult.ProductKey = productKey

            'Create a new Array List and add the recipeResult
            myProductRecipeResult.RecipeResultsArray = New ArrayList
            ' Recipe results and stats are added together on each call, so the two lists stay the
            ' same length.
            myProductRecipeResult.RecipeResultsArray.Add(recipeResults)

            'Create a new Array List and add the stats
            myProductRecipeResult.StatsArray = New ArrayList
            myProductRecipeResult.StatsArray.Add(stats)	' could add several stats

            ' Add the ProductRecipeResult to the end of the productRecipeResults ArrayList.
            ProductRecipeResults.Add(myProductRecipeResult)
        End If

        Return True
    End Function

    Public Function SearchProductRecipeResults(ByVal productKey As String) As ArrayList
        If ProductRecipeResults Is Nothing Then
            Return Nothing
        End If

        Dim pr As ProductRecipeResult
        For Each pr In ProductRecipeResults
            If productKey.Equals(pr.ProductKey) Then
                ' The entry's own ArrayList is returned, so changing it changes the stored
                ' results; Nothing means the key was never added.
                Return pr.RecipeResultsArray
            End If
        Next

        Return Nothing
    End Function


    Public Function SearchProductStats(ByVal productKey As String) As ArrayList
        If ProductRecipeResults Is Nothing Then
            Return Nothing
        End If

        Dim pr As ProductRecipeResult
        For Each pr In ProductRecipeResults
            If productKey.Equals(pr.ProductKey) Then
                Return pr.StatsArray
            End If
        Next

        Return Nothing
    End Function
End Class
