'	-------------------------------------------------------------------------------------------------------------------------
' An SYREVAN implemented as a Java-like enumeration
Public Class OptSummaryTableType

   ''' <summary>
   ''' _id is the display label that ToString returns and that MatchStr compares against.
   ''' </summary>
   Private _id As String
   ''' <summary>
   ''' _key is the zero-based creation position, exposed through Key().
   ''' </summary>
   Private _key As Integer

   ''' <summary>
   ''' These fields chain the items in creation order. The first item's _previous and the last
   ''' item's _next stay Nothing.
   ''' </summary>
   Private _previous As OptSummaryTableType
   Private _next As OptSummaryTableType

   ''' <summary>
   ''' _upperBound supplies the next key and is the count that Size returns.
   ''' </summary>
   Private Shared _upperBound As Integer
   Private Shared _first As OptSummaryTableType
   Private Shared _last As OptSummaryTableType

   ''' <summary>
   ''' The sixteen items get keys 0 to 15 in this order. For example, wastepieces is 4 and
   ''' totalwastePer is 6. Reordering these lines changes their keys.
   ''' </summary>
   Public Shared cuttingscenario As OptSummaryTableType = New OptSummaryTableType("Cutting Scenario")
   Public Shared inventorypieces As OptSummaryTableType = New OptSummaryTableType("Inventory Pieces")
   Public Shared totalcutpieces As OptSummaryTableType = New OptSummaryTableType("Total Cut Pieces")
   Public Shared totalcutpieceslength As OptSummaryTableType = New OptSummaryTableType("Total Cut Piece Length")
   Public Shared wastepieces As OptSummaryTableType = New OptSummaryTableType("Waste Pieces")
   Public Shared totalwastelength As OptSummaryTableType = New OptSummaryTableType("Total Waste Length")
   Public Shared totalwastePer As OptSummaryTableType = New OptSummaryTableType("Total Waste %")
   Public Shared droppieces As OptSummaryTableType = New OptSummaryTableType("Drop Pieces")
   Public Shared totaldroplength As OptSummaryTableType = New OptSummaryTableType("Total Drop Length")
   Public Shared totaldropPer As OptSummaryTableType = New OptSummaryTableType("Total Drop %")
   Public Shared bppieces As OptSummaryTableType = New OptSummaryTableType("BP Pieces")
   Public Shared totalbplength As OptSummaryTableType = New OptSummaryTableType("Total BP Length")
   Public Shared totalbpPer As OptSummaryTableType = New OptSummaryTableType("Total BP %")
   Public Shared prepullpieces As OptSummaryTableType = New OptSummaryTableType("Prepull Pieces")
   Public Shared totalprepulllength As OptSummaryTableType = New OptSummaryTableType("Total Prepull Length")
   Public Shared totalprepullPer As OptSummaryTableType = New OptSummaryTableType("Total Prepull %")


   ''' <summary>
   ''' The constructor is public, so any instance created outside this class also joins the shared
   ''' list and takes the next key. Size, Elements, LastItem and both lookups then include it.
   ''' </summary>
   Public Sub New(ByVal paramID As String)
      _id = New System.Text.StringBuilder(paramID).ToString()
      _key = _upperBound
      _upperBound += 1

      ' standard linked list construction ... 
      If _first Is Nothing Then
         _first = Me
      End If
      ' Only the first item finds _last empty. Each later item links to the old tail in both
      ' directions.
      If Not _last Is Nothing Then
         _previous = _last
         _last._next = Me
      End If
      _last = Me
   End Sub

   Public Shared Function Elements() As System.Collections.IEnumerator
      Return New AnonymousInnerClassEnumeration
   End Function


   Private Class AnonymousInnerClassEnumeration
      Implements System.Collections.IEnumerator

      ''' <summary>
      ''' The enumerator starts at _first when it is created, so each call to Elements walks
      ''' independently from the head.
      ''' </summary>
      Private _ptr As OptSummaryTableType = OptSummaryTableType._first

      Private _curr As OptSummaryTableType

      Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext

         ' Current is Nothing before the first MoveNext and keeps the last item after the walk
         ' ends.
         Dim A As Boolean = Not (_ptr Is Nothing)
         If A Then
            _curr = _ptr
            _ptr = _ptr._next
         End If

         Return A

      End Function

      Public Sub Reset() Implements System.Collections.IEnumerator.Reset

         _curr = Nothing
         _ptr = OptSummaryTableType._first

      End Sub

      Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current

         Get
            Return _curr
         End Get

      End Property

   End Class

   Public Overrides Function ToString() As String

      Return _id

   End Function

   Public Shared Function Size() As Integer

      Return _upperBound

   End Function

   Public Shared Function FirstItem() As OptSummaryTableType
      Return _first
   End Function

   Public Shared Function LastItem() As OptSummaryTableType

      Return _last

   End Function

   Public Function Key() As Integer

      Return _key

   End Function

   Public Function PrevItem() As OptSummaryTableType

      Return _previous

   End Function

   Public Function NextItem() As OptSummaryTableType

      Return _next

   End Function

   ''' <summary>
   ''' Traverses the list without producing output.
   ''' </summary>
   Public Shared Sub Display()

      Dim Ptr As OptSummaryTableType = _first

      While Not Ptr Is Nothing
         Ptr = Ptr._next
      End While

   End Sub

   Public Shared Function ReturnItemListAsString() As String

      Dim ptr As OptSummaryTableType = _first
      Dim sReturn As String = ""

      While Not ptr Is Nothing
         ' Each label ends with a line feed, so the result carries a trailing Chr(10). With no
         ' items it is an empty string.
         sReturn &= ptr._id.ToString() & Chr(10)
         ptr = ptr._next
      End While
      Return sReturn

   End Function


   ' matching an ENUM...

   Public Shared Function MatchKey(ByVal parameterValue As Integer) As OptSummaryTableType

      Try
         ' Returns the item with the given key, or Nothing when no item has it. For example,
         ' MatchKey(6) returns totalwastePer.
         Dim Ptr As OptSummaryTableType = FirstItem()
         While (Not Ptr Is Nothing) And (Ptr._key <> parameterValue)
            Ptr = Ptr._next
         End While
         Return Ptr
      Catch e As Exception
         Return Nothing
      End Try

   End Function

   Public Shared Function MatchStr(ByVal parameterValue As String) As OptSummaryTableType

      Try
         ' Compares labels exactly and case-sensitively, so MatchStr("Total Waste %") returns
         ' totalwastePer. An unknown label or a Nothing value returns Nothing.
         Dim Ptr As OptSummaryTableType = FirstItem()
         While (Not Ptr Is Nothing) And (Not parameterValue.Equals(Ptr.ToString()))
            Ptr = Ptr._next
         End While
         Return Ptr
      Catch e As Exception
         Return Nothing
      End Try

   End Function

End Class

'	-------------------------------------------------------------------------------------------------------------------------
