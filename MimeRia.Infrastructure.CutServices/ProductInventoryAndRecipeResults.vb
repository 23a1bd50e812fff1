' Holds one optimizer result set: inventory products, work-order product metadata, prepulled
' pieces, recipe results and status flags. Recipe results use a guarded hand-off. Reading
' RecipeResultsCollection blocks on _lock until some thread has set it, and the setter wakes every
' waiter. The IsDirty, IsSelected and OptimizerBacklash setters adjust one another so dirty and
' selected are never True together. Clone copies the flags through those setters and copies each
' collection item by item.
Imports System.Threading

Public Class ProductInventoryAndRecipeResults

#Region "Accessors"

    Public Property InvProductCollection() As Collection
        Get
            Return _invProductCollection
        End Get
        Set(ByVal value As Collection)
            _invProductCollection = value
        End Set
    End Property

    ''' <summary>
    ''' Waits until the setter has run at least once; _isReady then stays True, so later reads
    ''' return at once.
    ''' </summary>
    Public Property RecipeResultsCollection() As Collection
        Get
            SyncLock _lock
                Try
                    ' The condition is checked again after each wake-up, and Monitor.Wait releases
                    ' _lock while waiting so the setter can enter.
                    While _isReady = False
                        Monitor.Wait(_lock)
                    End While
                    Return _recipeResultsCollection
                Catch ex As Exception
                End Try
            End SyncLock

            ' Reached only when an exception is caught inside the lock, such as an interrupted
            ' wait.
            Return Nothing

        End Get
        Set(ByVal value As Collection)
            SyncLock _lock
                Try
                    _recipeResultsCollection = value
                    ' Setting Nothing also counts as ready, so waiting readers then receive
                    ' Nothing.
                    _isReady = True
                    Monitor.PulseAll(_lock)
                Catch ex As Exception
                End Try
            End SyncLock

        End Set
    End Property


    Public Property Optimized() As Boolean
        Get
            Return _needsOptimization
        End Get
        Set(ByVal value As Boolean)
            _needsOptimization = value
        End Set
    End Property

    Public Property NeedsOptimization() As Boolean
        Get
            Return _isOptimized
        End Get
        Set(ByVal value As Boolean)
            _isOptimized = value
        End Set
    End Property

    Public Property WOProductCollection() As Collection
        Get
            Return _WOProductCollection
        End Get
        Set(ByVal value As Collection)
            _WOProductCollection = value
        End Set
    End Property

    Public Property PrepullCollection() As PrepulledPieceCollection
        Get
            Return _prepullCollection
        End Get
        Set(ByVal value As PrepulledPieceCollection)
            _prepullCollection = value
        End Set
    End Property

    ''' <summary>
    ''' Setting True clears IsSelected; setting False leaves it unchanged.
    ''' </summary>
    Public Property IsDirty() As Boolean
        Get
            Return _isDirty
        End Get
        Set(ByVal value As Boolean)
            If value Then
                _isSelected = False
            End If
            _isDirty = value
        End Set
    End Property

    ''' <summary>
    ''' Setting True clears IsDirty, mirroring the IsDirty setter.
    ''' </summary>
    Public Property IsSelected() As Boolean
        Get
            Return _isSelected
        End Get
        Set(ByVal value As Boolean)
            If value Then
                _isDirty = False
            End If
            _isSelected = value
        End Set
    End Property

    ''' <summary>
    ''' Any nonzero value, e.g. 0.5, clears IsDirty; 0 leaves the flags as they are.
    ''' </summary>
    Public Property OptimizerBacklash() As Double
        Get
            Return _optimizerBacklash
        End Get
        Set(ByVal value As Double)
            If (value <> 0) Then
                _isDirty = False
            End If
            _optimizerBacklash = value
        End Set
    End Property

#End Region

#Region "Constructor"

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Each call creates a separate instance with its own lock and unset recipe results.
    ''' </summary>
    Public Shared Function GetInstance() As ProductInventoryAndRecipeResults

        Return New ProductInventoryAndRecipeResults

    End Function

    Public Function Clone() As ProductInventoryAndRecipeResults

        Dim prodRecipeResults As ProductInventoryAndRecipeResults = GetInstance()

        ' IsDirty is copied before IsSelected, so a selected source ends up selected and not dirty
        ' in the clone.
        prodRecipeResults.IsDirty = Me.IsDirty
        prodRecipeResults.IsSelected = Me.IsSelected
        prodRecipeResults.Optimized = Me.Optimized
        prodRecipeResults.NeedsOptimization = Me.NeedsOptimization
        ' Copied after the flags, so a nonzero backlash leaves the clone's IsDirty False even when
        ' the source's is True.
        prodRecipeResults.OptimizerBacklash = Me.OptimizerBacklash
        prodRecipeResults.WOProductCollection = CloneWOProductCollection()
        prodRecipeResults.InvProductCollection = CloneInvProductcollection()
        ' The helper reads the field rather than the blocking getter, so cloning never waits.
        ' Assigning the result marks the clone ready even when it is Nothing.
        prodRecipeResults.RecipeResultsCollection = CloneRecipeResultsCollection()
        prodRecipeResults.PrepullCollection = ClonePrepullCollection()

        Return prodRecipeResults

    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Nothing stays Nothing; otherwise each element is cast to Product and its Clone is added in
    ''' order.
    ''' </summary>
    Private Function CloneInvProductcollection() As Collection

        If (_invProductCollection Is Nothing) Then
            Return Nothing
        End If

        Dim clonedInvProductCollection As New Collection

        Dim prod As Product

        For Each prod In _invProductCollection
            clonedInvProductCollection.Add(prod.Clone)
        Next

        Return clonedInvProductCollection

    End Function

    ''' <summary>
    ''' Same pattern as the inventory copy, with each element cast to ProductMetadata.
    ''' </summary>
    Private Function CloneWOProductCollection() As Collection

        If (_WOProductCollection Is Nothing) Then
            Return Nothing
        End If

        Dim clonedWOProductCollection As New Collection

        Dim prodMetadata As ProductMetadata

        For Each prodMetadata In _WOProductCollection
            clonedWOProductCollection.Add(prodMetadata.Clone)
        Next

        Return clonedWOProductCollection

    End Function

    Private Function CloneRecipeResultsCollection() As Collection

        If (_recipeResultsCollection Is Nothing) Then
            Return Nothing
        End If

        Dim cloneRecipeResultsColl As New Collection

        Dim recipeResults As RecipeResults

        For Each recipeResults In _recipeResultsCollection
            cloneRecipeResultsColl.Add(recipeResults.Clone)
        Next

        Return cloneRecipeResultsColl

    End Function

    ''' <summary>
    ''' Returns Nothing when the source is Nothing; otherwise a new collection, which is empty
    ''' when the source has no pieces.
    ''' </summary>
    Private Function ClonePrepullCollection() As PrepulledPieceCollection

        If (_prepullCollection Is Nothing) Then
            Return Nothing
        End If

        Dim prepullPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance


        ' GetPrepullEnum returns Nothing for an empty collection, so this count check keeps
        ' MoveNext from being called on Nothing.
        If (Me._prepullCollection.PrepulledPieceCount > 0) Then

            Dim prepullPieceCollEnum As IEnumerator = Me._prepullCollection.GetPrepullEnum

            While prepullPieceCollEnum.MoveNext
                ' Each piece's Clone copies ProdIx and clones its Product; the single-argument
                ' AddPrepulledPiece keeps ProdIx values unique.
                prepullPieceCollection.AddPrepulledPiece(CType(prepullPieceCollEnum.Current, PrepulledPieceCollection.PrepulledPiece).Clone)
            End While
        End If


        Return prepullPieceCollection
    End Function

#End Region

#Region "Fields"

    Private _invProductCollection As Collection
    Private _recipeResultsCollection As Collection
    Private _WOProductCollection As Collection
    Private _prepullCollection As PrepulledPieceCollection
    ''' <summary>
    ''' A new instance starts dirty and not selected, in line with the rule the setters keep.
    ''' </summary>
    Private _isDirty As Boolean = True
    Private _isSelected As Boolean = False
    Private _isOptimized As Boolean = True
    Private _needsOptimization As Boolean = True
    Private _optimizerBacklash As Double

    Private _isReady As Boolean = False ' because this class employs guarded
    ''' <summary>
    ''' Monitor object guarding _recipeResultsCollection and _isReady in the property getter and
    ''' setter.
    ''' </summary>
    Private _lock As Object = New Object()

#End Region

End Class
