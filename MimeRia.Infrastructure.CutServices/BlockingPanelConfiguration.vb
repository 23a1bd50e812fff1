''' <summary>
''' This singleton class caches the orders that
''' have blocking panel cut.
''' </summary>
Public Class BlockingPanelConfiguration

    ''' <summary>
    ''' Holds only XpertIDs whose blocking-panel lookup returned True, so every stored value is
    ''' True.
    ''' </summary>
    Private _ht As Hashtable

    Private Sub New()
        dm = New JalriTo.DataManager(JalriTo.Config.Dsn)
        _ht = New Hashtable
    End Sub

    ''' <summary>
    ''' Factory method that returns instance of BlockingPanelConfiguration
    ''' singleton
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As BlockingPanelConfiguration
        Return NestedInstance.INSTANCE
    End Function

    ''' <summary>
    ''' NestedInstance using Initialization-on-Demand Holder Class pattern
    ''' </summary>
    ''' <remarks></remarks>
    Private Class NestedInstance

        Friend Shared ReadOnly INSTANCE As BlockingPanelConfiguration

        ''' <summary>
        ''' The nested type initializer runs once, on first access to INSTANCE, so the DataManager
        ''' and table are built on the first GetInstance call.
        ''' </summary>
        Shared Sub New()
            INSTANCE = New BlockingPanelConfiguration
        End Sub
    End Class


    Private dm As JalriTo.DataManager

    ''' <summary>
    ''' Use XpertID as the key to check whether the has to wait for the blockingpanel.
    ''' </summary>
    ''' <param name="key"></param>
    ''' <remarks>The caller is resposible for checking whether the product is a VELMENEX product.</remarks>
    Public Sub add(ByVal key)
        ' Non-numeric keys are dropped, so Contains stays False for them.
        If Not IsNumeric(key) Then Exit Sub

        If Not _ht.Contains(key) Then
            Dim hasBlocking As Boolean = Inventory.GetInstance.GetProductGroupingBlockingPanelOptions(CType(key, String))
            ' A False result is not cached, so the same key is looked up again on every later add.
            If hasBlocking Then
                _ht.Add(key, hasBlocking)
            End If
        End If
    End Sub

    Public Function Contains(ByVal key) As Boolean
        Return _ht.Contains(key)
    End Function

    Public Function value(ByVal key) As Object
        Return _ht(key)
    End Function

    Public Sub Clear()
        _ht.Clear()
    End Sub

    ''' <summary>
    ''' Return true if any blocking panel product grouping is created.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BlockingPanelCreated() As Boolean
        ' Since add stores only True, any entry makes this True; an empty table returns False.
        For Each b As Boolean In _ht.Values
            If b = True Then
                Return b
            End If
        Next
        Return False
    End Function

End Class
