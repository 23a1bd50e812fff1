''' <summary>
''' Holds one process-wide Hashtable that maps a product-and-scenario key to its
''' ProductInventoryAndRecipeResults. GetInstance returns the single instance held by the nested
''' holder class, so every caller shares the same cache. Callers build an OptimizerOutputKey with
''' its GetInstance and then use Contains, Add and GetObject. Lookups rely on the key's Equals and
''' GetHashCode, which use both strings, so a freshly built key finds an entry stored under an equal
''' key.
''' </summary>
Public Class OptimizerOutputManager

#Region "Constructor"

    Private Sub New()

    End Sub

    ''' <summary>
    ''' The object is created by NestedInstance's shared initialization on first use, and the same
    ''' object is returned on every call.
    ''' </summary>
    Public Shared Function GetInstance() As OptimizerOutputManager

        Return NestedInstance.INSTANCE

    End Function

#End Region

#Region "Inner Class"

    Private Class NestedInstance

        Shared Sub New()

        End Sub

        Friend Shared ReadOnly INSTANCE As New OptimizerOutputManager()

    End Class

    ''' <summary>
    ''' Immutable pair of product ID and cutting scenario used as the cache key; instances come only
    ''' from its GetInstance.
    ''' </summary>
    Public Class OptimizerOutputKey
        Implements IComparer


#Region "Constructor"

        Public ReadOnly Property ProductID() As String
            Get

                Return _productID

            End Get

        End Property

        Public ReadOnly Property CuttingScenario() As String
            Get

                Return _scenario

            End Get

        End Property

        Private Sub New(ByVal productID As String, ByVal scenario As String)

            _productID = productID
            _scenario = scenario

        End Sub

        Public Shared Function GetInstance(ByVal productID As String, _
                                            ByVal scenario As String) As OptimizerOutputKey

            Return New OptimizerOutputKey(productID, scenario)

        End Function

#End Region

#Region "Methods"

        ''' <summary>
        ''' Equal only when both strings match case-sensitively; any object that is not a key,
        ''' including Nothing, compares unequal.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            If Not TypeOf obj Is OptimizerOutputKey Then Return False

            Dim pred As OptimizerOutputKey = CType(obj, OptimizerOutputKey)

            If Not Me._productID.Equals(pred._productID) Then
                Return False

            ElseIf Not Me._scenario.Equals(pred._scenario) Then
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' Hashes the concatenated strings, so equal keys always hash alike; ("A","BC") and
        ''' ("AB","C") also collide, and Equals then tells them apart.
        ''' </summary>
        Public Overrides Function GetHashCode() As Integer

            Return (Me._productID + Me._scenario).GetHashCode
        End Function

        ''' <summary>
        ''' Orders by cutting scenario alone, so two keys with different product IDs and the same
        ''' scenario compare as 0.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

            Dim returnValue As Integer = -1

            ' When neither argument is a key, the result is -1.
            If Not TypeOf x Is OptimizerOutputKey AndAlso Not TypeOf y Is OptimizerOutputKey Then
                Return returnValue
            End If

            Dim xOptOutput As OptimizerOutputKey = CType(x, OptimizerOutputKey)
            Dim yOptOutput As OptimizerOutputKey = CType(y, OptimizerOutputKey)

            If xOptOutput.CuttingScenario.CompareTo(yOptOutput.CuttingScenario) = -1 Then
                returnValue = -1

            ElseIf xOptOutput.CuttingScenario.CompareTo(yOptOutput.CuttingScenario) = 0 Then
                returnValue = 0

            Else
                returnValue = 1
            End If

            Return returnValue
        End Function

#End Region

#Region "Fields"

        Private _productID As String
        Private _scenario As String
#End Region
    End Class
#End Region

#Region "Accessors"

    ''' <summary>
    ''' Exposes the live shared Hashtable, so changes made through it affect every caller.
    ''' </summary>
    Public ReadOnly Property OptiCache() As Hashtable
        Get
            Return _optiCache
        End Get
    End Property

#End Region

#Region "Methods"

    Public Sub Clear()

        Me._optiCache.Clear()

    End Sub

    ''' <summary>
    ''' Hashtable.Add throws ArgumentException when an equal key is already present, so callers
    ''' check Contains or Clear first.
    ''' </summary>
    Public Sub Add(ByVal optOutput As OptimizerOutputKey, _
                    ByVal prodInvAndRecipeResults As ProductInventoryAndRecipeResults)

        Me._optiCache.Add(optOutput, prodInvAndRecipeResults)

    End Sub

    Public Function Contains(ByVal optOutput As OptimizerOutputKey) As Boolean

        Return Me._optiCache.Contains(optOutput)

    End Function

    ''' <summary>
    ''' Returns Nothing for a missing key; callers cast the stored object back to its results type.
    ''' </summary>
    Public Function GetObject(ByVal optOutput As OptimizerOutputKey) As Object

        If Me.Contains(optOutput) Then

            Return Me._optiCache(optOutput)

        Else
            Return Nothing
        End If

    End Function

#End Region

#Region "Fields"

    Private _optiCache As New Hashtable

#End Region

End Class
