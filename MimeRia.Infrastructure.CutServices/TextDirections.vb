' Implements a fixed set of text directions as linked objects rather than plain enum values. Each
' private constructor call takes the next key from a shared counter and appends the new instance
' to a shared doubly linked list. The four shared fields create instances in declaration order, so
' their keys run from 0 to 3. The shared lookups and the enumerator all walk that list from its
' first item.
Imports System.Collections.Generic
Imports System.Text
Imports System
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class TextDirections

#Region "Constructors"
  Private Sub New(ByVal id As String)
    Me.New(id, "")
  End Sub

  Private Sub New(ByVal id As String, ByVal description As String)
    ' A Nothing id produces an empty StringBuilder, so the stored id becomes an empty string
    ' rather than Nothing.
    Dim s As StringBuilder = New StringBuilder(id)
    Me.id = s.ToString
    _description = description
    ' Keys follow construction order: Normal gets 0, VerticalLeft 1, VerticalRight 2 and
    ' UpsideDown 3, which leaves Size returning 4.
    _key = _upperBound      '  upper bound is a  static in the class definition which is global for all instances
    _upperBound += 1
    If _first Is Nothing Then
      _first = Me
    End If
    ' The new instance is appended at the tail, so traversal from _first follows creation order.
    If Not (_last Is Nothing) Then
      _prev = _last
      _last._next = Me
    End If
    _last = Me
  End Sub
#End Region

#Region "Iterator"
  Public Shared Function Elements() As System.Collections.IEnumerator
    Return New AnonymousInnerClassEnumeration()
  End Function

  Private Class AnonymousInnerClassEnumeration
    Implements System.Collections.IEnumerator
#Region "Element Support"
    ''' <summary>
    ''' The cursor starts at the list head, and Current stays Nothing until the first MoveNext
    ''' succeeds.
    ''' </summary>
    Private _ptr As TextDirections = _first
    Private _curr As TextDirections = Nothing
    Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
      ' Each successful call exposes the item under the cursor and then advances the cursor; the
      ' call after the last item returns False.
      Dim state As Boolean = Not (_ptr Is Nothing)
      If (state) Then
        _curr = _ptr
        _ptr = _ptr._next
      End If
      Return state
    End Function 'MoveNext

    Public Sub Reset() Implements System.Collections.IEnumerator.Reset
      _curr = Nothing
      _ptr = _first
    End Sub 'Reset

    Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
      Get
        Return _curr
      End Get
    End Property
#End Region
  End Class
#End Region

#Region "static helper functions"

  Public Enum Names
    Normal
    VerticalLeft
    VerticalRight
    UpsideDown
  End Enum

  Public Shared Normal As TextDirections = New TextDirections("Normal", "Normal")
  Public Shared VerticalLeft As TextDirections = New TextDirections("VerticalLeft", "VerticalLeft")
  Public Shared VerticalRight As TextDirections = New TextDirections("VerticalRight", "VerticalRight")
  Public Shared UpsideDown As TextDirections = New TextDirections("UpsideDown", "UpsideDown")

  Public Shared Function Size() As Integer
    Return _upperBound
  End Function

  '  start of alist iterator functions

  Public Shared Function FirstItem() As TextDirections
    Return _first
  End Function

  Public Shared Function LastItem() As TextDirections
    Return _last
  End Function

  Public Shared Sub Display()
    Dim d As TextDirections = _first
    While Not (d Is Nothing)
      d = d._next
    End While
  End Sub

  Public Shared Function ReturnItemListAsString() As String
    Dim d As TextDirections = _first
    Dim itemList As New System.Text.StringBuilder

    While Not (d Is Nothing)
      itemList.Append(d.id.ToString)
      itemList.Append(vbLf)
      d = d._next
    End While
    Return itemList.ToString()
  End Function

  Public Shared Function MatchKey(ByVal I As Integer) As TextDirections
    Try
      Dim d As TextDirections = FirstItem()
      ' Because plain And evaluates both sides, d.Key() throws once d reaches Nothing. The catch
      ' turns an unmatched key into Nothing, while MatchKey(2) returns VerticalRight.
      While Not (d Is Nothing) And Not (d.Key() = I)
        d = d._next
      End While
      Return d
    Catch exception As Exception
      Return Nothing
    End Try
  End Function

  Public Shared Function MatchStr(ByVal s As String) As TextDirections
    Try
      Dim d As TextDirections = FirstItem()
      ' Matches the id through ToString. As in MatchKey, a miss or a Nothing argument ends in the
      ' catch and returns Nothing.
      While Not (d Is Nothing) And Not s.Equals(d.ToString)
        d = d._next
      End While
      Return d
    Catch exception As Exception
      Return Nothing
    End Try
  End Function

  Public Shared Function MatchDesc(ByVal s As String) As TextDirections
    Try
      Dim d As TextDirections = FirstItem()
      ' AndAlso stops at the end of the list, so a miss returns Nothing from the loop, while a
      ' Nothing argument is caught by the handler.
      While Not (d Is Nothing) AndAlso Not s.Equals(d.Description())
        d = d._next
      End While
      Return d
    Catch exception As Exception
      Return Nothing
    End Try
  End Function

  Public Shared Function EnumName(ByVal s As String) As TextDirections.Names
    Dim type As Type = GetType(TextDirections.Names)
    Dim allNames() As String = System.Enum.GetNames(type)
    ' The match is exact and case-sensitive, so "UpsideDown" parses but "upsidedown" or any
    ' unknown text falls back to Names.Normal.
    For Each anEnumName As String In allNames
      If anEnumName.Equals(s) Then
        Dim obj As Object = [Enum].Parse(type, s)
        Return CType(obj, TextDirections.Names)
      End If
    Next
    Return TextDirections.Names.Normal
  End Function

#End Region '  end static functions


#Region "object metadata"
  '  start of instance metadata
  Public Overrides Function ToString() As String
    Return id
  End Function

  Public Function Key() As Integer
    Return _key
  End Function

  Public Function Description() As String
    Return _description
  End Function

  '  start of IList iterator
  Public Function PrevItem() As TextDirections
    Return _prev
  End Function

  Public Function NextItem() As TextDirections
    Return _next
  End Function

  Private _key As Integer
  Private _description As String
  Private id As String
  Private _prev As TextDirections
  Private _next As TextDirections

  ''' <summary>
  ''' All instances share the counter and the list ends, and they are updated only by the
  ''' constructor.
  ''' </summary>
  Private Shared _upperBound As Integer
  Private Shared _first As TextDirections
  Private Shared _last As TextDirections
#End Region
End Class
