'	-------------------------------------------------------------------------------------------------------------------------
' An SYREVAN implemented as a Java-like enumeration

Public NotInheritable Class ARCHICAD_MARK_JUSTIFICATION

     ''' <summary>
     ''' ID is the text that ToString returns and that MatchStr compares against. Only the
     ''' constructor sets it.
     ''' </summary>
     Private ID As String
     ''' <summary>
     ''' Key is the zero-based position in declaration order: left is 0, right is 1 and centered is
     ''' 2. MatchKey searches on this value.
     ''' </summary>
     Public Key As Integer
     ''' <summary>
     ''' Description holds the second constructor argument ("0", "10" or "20" here), and MatchDesc
     ''' compares against it.
     ''' </summary>
     Public Description As String

     ''' <summary>
     ''' Prev and Nxt chain the instances in creation order. Prev of the first item and Nxt of the
     ''' last item stay Nothing.
     ''' </summary>
     Private Prev As ARCHICAD_MARK_JUSTIFICATION
     Private Nxt As ARCHICAD_MARK_JUSTIFICATION

     ''' <summary>
     ''' UpperBound counts the instances created so far and supplies the next Key, so Size returns
     ''' the item count (3 here).
     ''' </summary>
     Private Shared UpperBound As Integer
     Private Shared First As ARCHICAD_MARK_JUSTIFICATION
     Private Shared Last As ARCHICAD_MARK_JUSTIFICATION

   ''' <summary>
   ''' Shared initializers run in textual order, so this order fixes both the Keys and the list
   ''' order. Inserting a new item between two existing ones shifts the Key of every item after it.
   ''' </summary>
   Public Shared left As ARCHICAD_MARK_JUSTIFICATION = new ARCHICAD_MARK_JUSTIFICATION("left", "0")
   Public Shared right As ARCHICAD_MARK_JUSTIFICATION = new ARCHICAD_MARK_JUSTIFICATION("right", "10")
   Public Shared centered As ARCHICAD_MARK_JUSTIFICATION = new ARCHICAD_MARK_JUSTIFICATION("centered", "20")


   ''' <summary>
   ''' The constructor is private, so only the three shared fields above create instances. Each call
   ''' takes the next Key and appends the new item at the tail of the list.
   ''' </summary>
   Private Sub New(ByVal ID As String, ByVal Description As String)
        Me.ID = new System.Text.StringBuilder(ID).ToString()
       Me.Description = Description
       Key = UpperBound
       UpperBound += 1

     ' standard linked list construction ... 
     If First Is Nothing Then
       First = Me
     End If
     ' Only the first item finds Last empty. Every later item links back to the old tail, and the
     ' old tail links forward to it.
     If Not Last Is Nothing Then
       Prev = Last
       Last.Nxt = Me
     End If
     Last = Me
   End Sub

   Public Shared Function Elements() As System.Collections.IEnumerator

     Return New AnonymousInnerClassEnumeration

   End Function


   Private Class AnonymousInnerClassEnumeration
     Implements System.Collections.IEnumerator

	''' <summary>
	''' The pointer starts at First when Elements creates the enumerator, so each call to Elements
	''' gives a separate walk from the head.
	''' </summary>
	Private Ptr As ARCHICAD_MARK_JUSTIFICATION = First

	Private Curr As ARCHICAD_MARK_JUSTIFICATION

     Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext

       ' MoveNext copies the pointer into Curr before advancing. As a result, Current is Nothing
       ' until the first MoveNext and keeps the last item after MoveNext returns False.
       Dim A As Boolean = Not (Ptr Is Nothing)
       If A Then
         Curr = Ptr
         Ptr = ptr.Nxt
       End If

       Return A

     End Function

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

   Public Shared Function FirstItem() As ARCHICAD_MARK_JUSTIFICATION
       return First
   End Function

   Public Shared  Function LastItem() As ARCHICAD_MARK_JUSTIFICATION
	Return Last
   End Function

   Public Function PrevItem() As ARCHICAD_MARK_JUSTIFICATION

     Return Prev

   End Function

   Public Function NextItem() As ARCHICAD_MARK_JUSTIFICATION

     Return Nxt

   End Function

   Public Shared Sub Display()

     Dim Ptr As ARCHICAD_MARK_JUSTIFICATION = First

     DebugTrace.WriteLine("Display of ARCHICAD_MARK_JUSTIFICATION, which has " & _
        UpperBound.ToString() & " Elements:")

     While Not Ptr Is Nothing
       DebugTrace.WriteLine(Ptr.ID & ": " & Ptr.Key.ToString())
       Ptr = Ptr.Nxt
     End While

     DebugTrace.WriteLine("end of display")

   End Sub

   Public Shared Function ReturnItemListAsString() As String
     Dim ptr As ARCHICAD_MARK_JUSTIFICATION = First
     Dim sReturn as String = ""

     While Not ptr is Nothing
       ' Each ID is followed by a line feed, so the three items give "left", "right" and
       ' "centered", each ending in Chr(10). With no items the result is an empty string.
       sReturn &= ptr.ID.ToString() & Chr(10)
       ptr = ptr.nxt
     End While
     Return sReturn
   End Function
  
   ''' <summary>
   ''' Walks from the head and returns the item whose Key equals I, or Nothing when no item has it.
   ''' For example, MatchKey(1) gives right and MatchKey(5) gives Nothing.
   ''' </summary>
   Public Shared Function MatchKey(ByVal I As Integer) As ARCHICAD_MARK_JUSTIFICATION
       Try
         Dim Ptr As ARCHICAD_MARK_JUSTIFICATION = FirstItem()
         While (Not Ptr Is Nothing) And (Ptr.Key <> I)
            Ptr = Ptr.Nxt
         End While
         Return Ptr
      Catch e As Exception
         Return Nothing
      End Try
   End Function

   ''' <summary>
   ''' Compares S to each item's ID with case-sensitive String.Equals. MatchStr("Right") returns
   ''' Nothing, and a Nothing S makes the call throw, so the Catch returns Nothing.
   ''' </summary>
   Public Shared  Function MatchStr(ByVal  S As String) As ARCHICAD_MARK_JUSTIFICATION

     Try
       Dim Ptr As ARCHICAD_MARK_JUSTIFICATION = FirstItem()
       While (Not Ptr Is Nothing) and (Not S.Equals(Ptr.ToString()))
         Ptr = Ptr.Nxt
       End While
       Return Ptr
     Catch e As Exception
       Return Nothing
     End Try

   End Function

   ''' <summary>
   ''' Looks items up by Description rather than ID, so MatchDesc("10") returns right.
   ''' </summary>
   Public Shared Function MatchDesc(ByVal S As String) As ARCHICAD_MARK_JUSTIFICATION

      Try
         Dim Ptr As ARCHICAD_MARK_JUSTIFICATION = FirstItem()
         While (Ptr IsNot Nothing) AndAlso (Not S.Equals(Ptr.Description))
            Ptr = Ptr.Nxt
         End While
         Return Ptr
      Catch e As Exception
         Return Nothing
      End Try

   End Function


   ''' <summary>
   ''' Writes the list, the three lookups and a full enumeration to DebugTrace, then returns True in
   ''' every case. A failed lookup shows up only as text in the trace.
   ''' </summary>
   Public Shared Function Test() As Boolean

     DebugTrace.WriteLine("test of ARCHICAD_MARK_JUSTIFICATION enumeration:")
     Display()
     DebugTrace.WriteLine("returning item list as a string:" & Chr(10) & ReturnItemListAsString())

     DebugTrace.WriteLine("displaying 'right's toString() method: " & right.ToString())
     Dim Itm As ARCHICAD_MARK_JUSTIFICATION
     Dim szTmp As String
     Try
         Itm = MatchKey(1)
         szTmp = Itm.ToString()
     Catch
         szTmp = "could not MatchKey"
     End Try
     DebugTrace.WriteLine("displaying Key=1 via MatchKey(): " & szTmp)

     Try
         Itm = MatchStr("right")
         szTmp = Itm.ToString()
     Catch
         szTmp = "could not MatchStr"
     End Try
     DebugTrace.WriteLine("displaying 'right' via MatchStr(): " & szTmp)

      Try
         Itm = MatchDesc(right.Description)
         szTmp = Itm.ToString()
	Catch
         szTmp = "could not MatchDesc"
      End Try
     DebugTrace.WriteLine("displaying 'right' via MatchDesc(): " & szTmp)

     DebugTrace.WriteLine("enumerating through the items...")

     Dim Iter As System.Collections.IEnumerator = Elements()

     While Iter.MoveNext()
       Itm = (CType(Iter.Current, ARCHICAD_MARK_JUSTIFICATION))
       DebugTrace.WriteLine("   " & Itm.ToString() & ": " & Itm.Key.ToString())
     End While

     DebugTrace.WriteLine("finished enumeration")
     DebugTrace.WriteLine("first item is " & FirstItem().ToString())
     DebugTrace.WriteLine("last item is " & LastItem().ToString())

     DebugTrace.WriteLine("end of ARCHICAD_MARK_JUSTIFICATION enumeration test")

     Return True

   End Function

 End Class


 '	-------------------------------------------------------------------------------------------------------------------------
