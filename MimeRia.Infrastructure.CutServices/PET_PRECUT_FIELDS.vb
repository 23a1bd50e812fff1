' Builds a fixed, ordered set of named precut fields as shared instances. Each constructor call
' gives the new item the next Key, starting at 0, and appends it to a doubly linked list through
' the shared First and Last and each item's Prev and Nxt. The shared methods walk that list to
' count, enumerate, list or look up items by Key or name, so every walk follows declaration order.
Option Strict On
Option Explicit On

Public NotInheritable Class PET_PRECUT_FIELDS
    Private ID As String
    Public Key As Integer

    ' these could potentially come from the database
    Public Shared HoleCuts As PET_PRECUT_FIELDS = New PET_PRECUT_FIELDS("HoleCuts") ' Labels
    Public Shared SpecialEndCuts As PET_PRECUT_FIELDS = New PET_PRECUT_FIELDS("SpecialEndCuts") ' Labels
    Public Shared SingleMarks As PET_PRECUT_FIELDS = New PET_PRECUT_FIELDS("SingleMarks") ' Labels
    Public Shared DoubleMarks As PET_PRECUT_FIELDS = New PET_PRECUT_FIELDS("DoubleMarks") ' Labels
    Public Shared AccessoryLabels As PET_PRECUT_FIELDS = New PET_PRECUT_FIELDS("AccessoryLabels") ' Labels
    Public Shared HoleLabels As PET_PRECUT_FIELDS = New PET_PRECUT_FIELDS("HoleLabels") ' Labels
    Public Shared IntersectingLabels As PET_PRECUT_FIELDS = New PET_PRECUT_FIELDS("IntersectingLabels") ' Labels
    Public Shared LiftHoles As PET_PRECUT_FIELDS = New PET_PRECUT_FIELDS("LiftHoles") ' Labels

    Private Shared UpperBound As Integer    ' Array length
    Private Shared First As PET_PRECUT_FIELDS
    Private Shared Last As PET_PRECUT_FIELDS
    Private Prev As PET_PRECUT_FIELDS
    Private Nxt As PET_PRECUT_FIELDS


    ' Constructor as well as static initializer:
    Private Sub New(ByVal ID As String)
        Me.ID = New System.Text.StringBuilder(ID).ToString
        ' Key takes the count before it grows, so HoleCuts gets 0 and LiftHoles, the eighth, gets
        ' 7; UpperBound ends at 8.
        Key = UpperBound
        UpperBound += 1
        ' Link current instance to the list:
        If First Is Nothing Then
            First = Me
        End If
        ' Only the first item skips this, leaving its Prev Nothing; every later item points back
        ' at the old tail, which now points forward to it.
        If Not Last Is Nothing Then
            Prev = Last
            Last.Nxt = Me
        End If
        Last = Me
    End Sub

    ' Iterator for supporting the "foreach" protocol:
    Public Shared Function Elements() As IEnumerator
        ' A new enumerator is made on each call, so separate loops do not share a position.
        Return New AnonymousInnerClassEnumeration()
    End Function

    Private Class AnonymousInnerClassEnumeration
        Implements System.Collections.IEnumerator

        Public Sub New()
            Ptr = First
        End Sub
        Private Ptr As PET_PRECUT_FIELDS

        Private Curr As PET_PRECUT_FIELDS
        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            ' Curr is set before Ptr moves on, so Current returns the item just passed; once Ptr
            ' is Nothing, MoveNext returns False and Current keeps the last item.
            Dim b As Boolean = Not (Ptr Is Nothing)
            If b Then
                Curr = Ptr
                Ptr = Ptr.Nxt
            End If
            Return b
        End Function
        ''' <summary>
        ''' This moves back to First, so a reused enumerator starts again from the first item.
        ''' </summary>
        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            Ptr = First
            Curr = Nothing
        End Sub
        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Curr
            End Get
        End Property
    End Class

    Public Overrides Function ToString() As String
        Return ID
    End Function

    Public Shared Function Size() As Integer
        Return UpperBound
    End Function

    Public Shared Function FirstItem() As PET_PRECUT_FIELDS
        Return First
    End Function

    Public Shared Function LastItem() As PET_PRECUT_FIELDS
        Return Last
    End Function

    Public Function PrevItem() As PET_PRECUT_FIELDS
        Return Prev
    End Function

    Public Function NextItem() As PET_PRECUT_FIELDS
        Return Nxt
    End Function

    Public Shared Sub Display()
        Dim p As PET_PRECUT_FIELDS = First
        While Not p Is Nothing
            p = p.Nxt
        End While
    End Sub

    Public Shared Function ReturnItemListAsString() As String
        Dim p As PET_PRECUT_FIELDS = First
        Dim s As String = ""
        While Not p Is Nothing
            ' Every name, the last one included, is followed by a line feed.
            s += p.ID.ToString + vbLf
            p = p.Nxt
        End While

        Return s
    End Function

    Public Shared Function MatchKey(ByVal I As Integer) As PET_PRECUT_FIELDS
        Try
            Dim m As PET_PRECUT_FIELDS = FirstItem()
            ' And evaluates both sides, so when the walk passes the tail m.Key throws on Nothing
            ' and the Catch returns Nothing; an unknown key therefore yields Nothing.
            While Not m Is Nothing And m.Key <> I
                m = m.Nxt
            End While
            Return m
        Catch e As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function MatchStr(ByVal S As String) As PET_PRECUT_FIELDS
        Try
            Dim m As PET_PRECUT_FIELDS = FirstItem()
            ' Names match case-sensitively through String.Equals; an unknown name or a Nothing S
            ' ends in the Catch and returns Nothing.
            While Not m Is Nothing And Not S.Equals(m.ToString)
                m = m.Nxt
            End While
            Return m
        Catch e As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each lookup and the enumeration run once, with exceptions caught into the local s, so the
    ''' result is True whatever they find.
    ''' </summary>
    Public Shared Function Test() As Boolean
        Dim item As PET_PRECUT_FIELDS = Nothing
        Dim s As String
        Display()

        Try
            item = PET_PRECUT_FIELDS.MatchKey(1)
            s = item.ToString
        Catch e As Exception
            s = "could not MatchKey"
        End Try

        Try
            PET_PRECUT_FIELDS.MatchStr("HoleCuts").ToString()
            s = item.ToString
        Catch e As Exception
            s = "could not MatchStr"
        End Try

        Dim i As IEnumerator = PET_PRECUT_FIELDS.Elements()
        While i.MoveNext()
            Dim P As PET_PRECUT_FIELDS = CType(i.Current, PET_PRECUT_FIELDS)
        End While

        Return True
    End Function
End Class
