' Defines the rating scale that sponsors report, a fixed set of named rating parameters, and the
' dictionary that carries those parameters to sponsors. RatingParameter is a typesafe enumeration:
' every instance, including the thirteen shared ones, links itself into one shared doubly linked
' list and takes the next integer key, so lookups by key or by name walk that list from its head.
' RatingsDictionary rejects any key whose text does not exactly match a parameter name. Selectors
' wrap each sponsor's result in a SponsorRating and sort those with SponsorRatingComparer so the
' highest rating comes first.
Imports System.Text

Public Class Rating

    ''' <summary>
    ''' The scale runs from 0 to 5. Least_Suitable is an alias of Min_Rating (1) and Max_Rating is
    ''' an alias of Most_Suitable (5), so each pair of names compares equal.
    ''' </summary>
    Public Enum Val As Integer
        Invalid_Rating = 0
        Min_Rating = 1
        Least_Suitable = Min_Rating
        Less_Suitable = 2
        Neutral = 3
        More_Suitable = 4
        Most_Suitable = 5
        Max_Rating = Most_Suitable
    End Enum

End Class

Public NotInheritable Class RatingParameter
    Private _id As String
    ''' <summary>
    ''' Position in creation order. Shared fields initialize in declaration order, so isCuttable
    ''' gets 0, isBlocking 1 and SponsorType 2.
    ''' </summary>
    Private _key As Integer

    ''' <summary>
    ''' Shared counter holding the next key. Once the shared instances below exist it is 13, and
    ''' each further New adds one.
    ''' </summary>
    Private Shared _upperBound As Integer
    ''' <summary>
    ''' Head and tail of the shared list; both are Nothing until the first instance is built.
    ''' </summary>
    Private Shared _first, _last As RatingParameter
    Private _previous, _next As RatingParameter

#Region "Enumerated list"
    'Rating Parameters
    'Common to Sponsors
    Public Shared isCuttable As New RatingParameter("isCuttable")
    Public Shared isBlocking As New RatingParameter("isBlocking")
    Public Shared SponsorType As New RatingParameter("SponsorType")
    Public Shared UseOptimizer As New RatingParameter("UseOptimizer")
    Public Shared SawType As New RatingParameter("SawType")
    'Specific to PrdOrder and Recipes
    Public Shared SourceInventory As New RatingParameter("SourceInventory")
    Public Shared DestInventory As New RatingParameter("DestInventory")
    Public Shared Process As New RatingParameter("Process")
    Public Shared WorkStation As New RatingParameter("WorkStation")
    Public Shared CreateAlpineNonOpt As New RatingParameter("CreateAlpineNonOpt")
    Public Shared CreateAlpineOpt As New RatingParameter("CreateAlpineOpt")
    Public Shared CreateHundeggerNonOpt As New RatingParameter("CreateHundeggerNonOpt")
    Public Shared CreateHundeggerOpt As New RatingParameter("CreateHundeggerOpt")

#End Region

    ''' <summary>
    ''' Appends this instance at the tail. Its key is the count so far, the first instance becomes
    ''' the head, the old tail points forward to this one, and this one points back to the old tail.
    ''' Names are not checked for duplicates, so MatchStr finds only the earliest of two equal
    ''' names.
    ''' </summary>
    Public Sub New(ByVal paramID As String)
        _id = New StringBuilder(paramID).ToString
        _key = _upperBound
        _upperBound += 1

        If _first Is Nothing Then _first = Me

        If Not _last Is Nothing Then
            _previous = _last
            _last._next = Me
        End If
        _last = Me
    End Sub

    ''' <summary>
    ''' Each call returns a new enumerator positioned before the head, so separate walks do not
    ''' disturb each other.
    ''' </summary>
    Public Shared Function Elements() As System.Collections.IEnumerator
        Return New RatingParameterEnum()
    End Function

    Public Overrides Function ToString() As String
        Return _id
    End Function

    Public Shared Function Size() As Integer
        Return _upperBound
    End Function

    Public Shared Function FirstItem() As RatingParameter
        Return _first
    End Function

    Public Shared Function LastItem() As RatingParameter
        Return _last
    End Function

    Public Function Key() As Integer
        Return _key
    End Function

    Public Function PrevItem() As RatingParameter
        Return _previous
    End Function

    Public Function NextItem() As RatingParameter
        Return _next
    End Function

    Public Shared Sub Display()
        Dim curr As RatingParameter = _first
        While Not curr Is Nothing
            curr = curr._next
        End While
    End Sub

    ''' <summary>
    ''' Concatenates every name in key order, each followed by a line feed; with no instances the
    ''' result is an empty string.
    ''' </summary>
    Public Shared Function ReturnItemListAsString() As String
        Dim curr As RatingParameter = _first
        Dim myString As String = ""
        While Not curr Is Nothing
            myString = myString & curr._id.ToString & vbLf
            curr = curr._next
        End While
        Return myString
    End Function

    ''' <summary>
    ''' And evaluates both operands, so stepping past the tail dereferences Nothing; the catch turns
    ''' that into Nothing, which is how an unmatched key is reported. For example, 1 returns
    ''' isBlocking and 13 returns Nothing.
    ''' </summary>
    Public Shared Function MatchKey(ByVal parameterValue As Integer) As RatingParameter
        Try
            Dim curr As RatingParameter = FirstItem()
            While Not curr Is Nothing And Not curr._key = (parameterValue)
                curr = curr._next
            End While
            Return curr
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Matching is exact and case-sensitive. "SponsorType" finds the shared SponsorType, while
    ''' "sponsortype" or a Nothing argument returns Nothing through the same caught exception.
    ''' </summary>
    Public Shared Function MatchStr(ByVal parameterValue As String) As RatingParameter
        Try
            Dim curr As RatingParameter = FirstItem()
            While Not curr Is Nothing And Not parameterValue.Equals(curr.ToString)
                curr = curr._next
            End While
            Return curr
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Exercises Display, MatchKey, MatchStr and the enumerator, catching lookup failures; it
    ''' returns True whatever happens.
    ''' </summary>
    Public Shared Function Test() As Boolean
        Dim curr As RatingParameter
        Dim enumer As System.Collections.IEnumerator
        curr = Nothing
        RatingParameter.Display()
        Dim tmpStr As String

        Try
            curr = RatingParameter.MatchKey(1)
            tmpStr = curr.ToString
        Catch ex As Exception
            tmpStr = "could not MatchKey"
        End Try

        Try
            RatingParameter.MatchStr("SponsorType").ToString()
            tmpStr = curr.ToString
        Catch ex As Exception
            tmpStr = "could not MatchStr"
        End Try

        enumer = RatingParameter.Elements()
        While enumer.MoveNext
            curr = CType(enumer.Current, RatingParameter)
        End While

        Return True
    End Function

    ''' <summary>
    ''' Walks the list forward through _next. Current is Nothing until the first successful
    ''' MoveNext, and MoveNext returns False once the tail has been passed.
    ''' </summary>
    Private Class RatingParameterEnum
        Implements System.Collections.IEnumerator

        ''' <summary>
        ''' Takes the list head at the moment the enumerator is created.
        ''' </summary>
        Private _ptr As RatingParameter = _first
        Private _curr As RatingParameter

        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Dim returnVal As Boolean = Not _ptr Is Nothing
            If returnVal Then
                _curr = _ptr
                _ptr = _ptr._next
            End If
            Return returnVal
        End Function

        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            _curr = Nothing
        End Sub

        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return _curr
            End Get
        End Property
    End Class
End Class

''' <summary>
''' Hashtable-backed dictionary keyed by parameter name; the private constructor means instances
''' come only from GetInstance.
''' </summary>
Public Class RatingsDictionary
    Inherits System.Collections.DictionaryBase

#Region "Constructors"
    Private Sub New()
        'keep this here to prevent the default Constructor generically being created by Visual Basic, making this class uninstantiable
    End Sub
#End Region

    ''' <summary>
    ''' Reading a missing key yields Nothing. Setting a key first validates it through OnValidate
    ''' and then replaces any existing value.
    ''' </summary>
    Default Public Property Item(ByVal key As String) As Object
        Get
            Return MyBase.Dictionary.Item(key)
        End Get
        Set(ByVal Value As Object)
            MyBase.Dictionary.Item(key) = Value
        End Set
    End Property

    ReadOnly Property Keys() As System.Collections.ICollection
        Get
            Return MyBase.Dictionary.Keys
        End Get
    End Property

    ReadOnly Property Values() As System.Collections.ICollection
        Get
            Return MyBase.Dictionary.Values
        End Get
    End Property

#Region " STANDARD METHODS "

    ''' <summary>
    ''' An unknown key makes MatchStr return Nothing, so ToString throws; that failure is rethrown
    ''' as ArgumentException before anything is inserted. For example, Add("Process", x) succeeds
    ''' and Add("Proc", x) throws.
    ''' </summary>
    Protected Overrides Sub OnInsert(ByVal key As Object, ByVal value As Object)
        Try
            RatingParameter.MatchStr(CStr(key)).ToString()
        Catch ex As Exception
            Throw New ArgumentException("Key must be in RatingParameter Enum", _
                                        "key")
        End Try
    End Sub

    ''' <summary>
    ''' DictionaryBase calls this before every insert, set and remove, so the same name check guards
    ''' all three paths.
    ''' </summary>
    Protected Overrides Sub OnValidate(ByVal key As Object, ByVal value As Object)
        Try
            RatingParameter.MatchStr(CStr(key)).ToString()
        Catch ex As Exception
            Throw New ArgumentException("Key must be in RatingParameter Enum", _
                                        "key")
        End Try
    End Sub

#End Region

#Region "Shared/Factory Methods"
    Public Shared Function GetInstance() As RatingsDictionary
        'Factory Method for creating a new instance
        Return New RatingsDictionary
    End Function
#End Region

    ''' <summary>
    ''' A duplicate key makes the underlying Hashtable throw ArgumentException. To overwrite a
    ''' value, assign through Item, as SelectorBase.GetResource does.
    ''' </summary>
    Public Sub Add(ByVal key As String, ByVal value As Object)
        MyBase.Dictionary.Add(key, value)
    End Sub

    Public Function Contains(ByVal key As String) As Boolean
        Return MyBase.Dictionary.Contains(key)
    End Function

End Class

''' <summary>
''' Pairs a sponsor with the rating it returned for one request.
''' </summary>
Public Class SponsorRating
    Public Sponsor As ISponsor
    Public Rating As Rating.Val

#Region "Constructors"
    Private Sub New()
    End Sub
#End Region

#Region "Shared Methods"
    Public Shared Function GetInstance() As SponsorRating
        'Factory Method for creating a new instance
        Return New SponsorRating()
    End Function
#End Region

End Class

Public Class SponsorRatingComparer
    Implements IComparer

    ''' <summary>
    ''' Compares y to x rather than x to y, so ArrayList.Sort orders the highest rating first:
    ''' ratings 3, 5, 4 sort to 5, 4, 3. The sort is not stable, so equal ratings keep no guaranteed
    ''' order.
    ''' </summary>
    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If Not TypeOf x Is SponsorRating Then
            Throw New ArgumentException("Compare parameter x must be of type 'SponsorRating'")
        End If
        If Not TypeOf y Is SponsorRating Then
            Throw New ArgumentException("Compare parameter y must be of type 'SponsorRating'")
        End If

        Return CType(y, SponsorRating).Rating.CompareTo(CType(x, SponsorRating).Rating)

    End Function
End Class
