''' <summary>
''' Serializable three-component vector whose private coordinates are set only through SetLocation,
''' which takes either three values or another vector to copy. Clone, Abs and GetUnit return new
''' vectors and leave the original unchanged. Normalize scales this vector in place by one over its
''' magnitude and throws DivideByZeroException for the zero vector. Comparison orders vectors by
''' length alone, so (3,4,0) and (0,0,5) both have magnitude 5 and compare as 0. The IComparable
''' form returns -2 when the argument's runtime type is not exactly Vector3D, subclasses included.
''' </summary>
<Serializable()> _
Public Class Vector3D
    Inherits Object

    Implements ICloneable
    Implements IComparable


    Private x As Double
    Private y As Double
    Private z As Double

    Private Sub New()
        MyBase.New()
    End Sub

    Public Shared Function GetInstance() As Vector3D
        Return New Vector3D()
    End Function

    Public Overloads Sub SetLocation(ByVal newX As Double, ByVal newY As Double, ByVal newZ As Double)
        x = newX
        y = newY
        z = newZ
    End Sub

    Public Overloads Sub SetLocation(ByRef vec As Vector3D)
        SetLocation(vec.x, vec.y, vec.z)
    End Sub

#Region " ICloneable implementation "

    Public Overloads Function Clone() As Object Implements System.ICloneable.Clone
        Dim newVec As Vector3D = GetInstance()
        newVec.SetLocation(Me)
        Return newVec
    End Function

#End Region


#Region " IComparable implementation "

    Private Function CompareToObject(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If obj.GetType Is GetType(Vector3D) Then
            Return Me.CompareTo(CType(obj, Vector3D))
        End If
        Return -2
    End Function

    Public Overloads Function CompareTo(ByRef vec As Vector3D) As Integer
        Dim compMag As Double = Me.GetMagnitude

        Dim objMag As Double = vec.GetMagnitude

        If compMag < objMag Then
            Return -1
        ElseIf compMag > objMag Then
            Return 1
        Else
            Return 0
        End If
    End Function

#End Region


    Function GetMagnitude() As Double
        Return Math.Sqrt(GetMagnitudeSquared)
    End Function

    Function GetMagnitudeSquared() As Double
        Return (x * x) + (y * y) + (z * z)
    End Function


    Public Shared Function Abs(ByRef vec As Vector3D) As Vector3D
        Dim newVec As Vector3D = GetInstance()

        newVec.SetLocation(Math.Abs(vec.x), Math.Abs(vec.y), Math.Abs(vec.z))
        Return newVec
    End Function

    Function GetUnit() As Vector3D
        Dim unitVec As New Vector3D
        unitVec.SetLocation(Me)
        unitVec.Normalize()
        Return unitVec
    End Function


    Sub Normalize()
        Dim mag As Double = GetMagnitude()

        If mag = 0.0 Then
            Throw New DivideByZeroException("Can not normalize a vector when it's magnitude is zero.")
        End If

        Dim coeff As Double = 1.0 / mag

        Me.x = Me.x * coeff
        Me.y = Me.y * coeff
        Me.z = Me.z * coeff
    End Sub

End Class

''' <summary>
''' Serializable holder for a private ArrayList whose Count reports the list's size; its constructor
''' is private.
''' </summary>
<Serializable()> _
Public Class Vector3Collection
    Private _data As New ArrayList()

    Private Sub New()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return _data.Count
        End Get
    End Property

End Class
