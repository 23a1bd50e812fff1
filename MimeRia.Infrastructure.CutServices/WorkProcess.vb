' Prototype process holding two rating tables, one for scheduling and one for production, each
' keyed by a RatingParameter's string form with string values. ProtoManager creates one as the
' base for the WorkProcess entry and makes named copies through Clone(True). That call builds a
' new instance and copies the name and every entry of both tables. The assembly attribute lets the
' CutServices.Tests assembly reach this Friend class.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("CutServices.Tests")>
Friend Class WorkProcess
    Implements IProcess, IPrototype

    Private _mySchedRatings As RatingsDictionary
    Private _myProdRatings As RatingsDictionary
    Private _myName As String

    '   **** ID Property ****
    Public Property Name() As String Implements IPrototype.Name
        Get
            Return Me._myName
        End Get
        Set(ByVal Value As String)
            Me._myName = Value
        End Set
    End Property

    Public Sub New()
        _mySchedRatings = RatingsDictionary.GetInstance
        _myProdRatings = RatingsDictionary.GetInstance
    End Sub

    Public Shared Function GetInstance() As WorkProcess
        Return New WorkProcess
    End Function

    '      ********** Try ranking ratings of Process w/ indexing **********
    Public Sub AddSchedRating(ByVal thisRatingKey As RatingParameter, ByVal thisRatingVal As String)
        ' The stored key is thisRatingKey.ToString(), so lookups in SchedInvRatings must use that
        ' string form; AddProductionRating keys the same way.
        Me._mySchedRatings.Add(thisRatingKey.ToString, thisRatingVal)
    End Sub

    '      *********** *********** ***********
    Public Sub AddProductionRating(ByVal thisRatingKey As RatingParameter, ByVal thisRatingVal As String)
        Me._myProdRatings.Add(thisRatingKey.ToString, thisRatingVal)
    End Sub

    Public Function SchedInvRatings() As RatingsDictionary Implements IProcess.SchedInvRatings
        Return _mySchedRatings
    End Function

    Public Function ProduceInvRatings() As RatingsDictionary Implements IProcess.ProduceInvRatings
        Return _myProdRatings
    End Function

    Public Function Clone() As Object
        Try
            ' Returns this same instance, so Clone(False) hands back the original object rather
            ' than a copy.
            Return Me
        Catch ex As Exception
            bribeLioSharedServices.SYREVAN.ExceptionService.Notify(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Any exception is passed to ExceptionService.Notify and Nothing is returned.
    ''' </summary>
    Public Function Clone(ByVal deepClone As Boolean) As IProcess Implements IProcess.Clone
        Try
            If deepClone Then
                Return CreateDeepCopy()
            Else
                Return CType(Clone(), IProcess)
            End If
        Catch ex As Exception
            bribeLioSharedServices.SYREVAN.ExceptionService.Notify(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies entry by entry from both tables into a new instance from GetInstance, casting each
    ''' key and value back to String.
    ''' </summary>
    Private Function CreateDeepCopy() As WorkProcess
        Dim copy As WorkProcess = GetInstance()
        Dim de As IDictionaryEnumerator
        copy.Name = Name
        'this can be done more efficiently
        de = Me._mySchedRatings.GetEnumerator
        Do While de.MoveNext()
            copy._mySchedRatings.Add(CType(de.Key, String), CType(de.Value, String))
        Loop
        de = Me._myProdRatings.GetEnumerator
        Do While de.MoveNext()
            copy._myProdRatings.Add(CType(de.Key, String), CType(de.Value, String))
        Loop
        Return copy

    End Function

End Class
