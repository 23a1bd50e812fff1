'	-------------------------------------------------------------------------------------------------------------------------
' An SYREVAN implemented as a Java-like enumeration
' This was hijacked from the Optifab.biz data table class
' this is where the different forms of datatable are defined, so all this is should do is encapsulate the IDs
' obviously this and the datatablefactory are used with different forms that wind up with different datagrids and data tables
Public NotInheritable Class CUSTOM_DATA_TABLE_STYLE

   ''' <summary>
   ''' _id is what ToString returns. CustomDataTableStyleFactory appends it to this class's
   ''' namespace to name the class it creates, so _id must match that class name exactly.
   ''' </summary>
   Private _id As String
   ''' <summary>
   ''' Key is the zero-based declaration position, running from DefineBundlesProducts at 0 to
   ''' OptimizerResults at 13.
   ''' </summary>
   Public Key As Integer

   ''' <summary>
   ''' These fields chain the styles in creation order. The ends of the chain hold Nothing.
   ''' </summary>
   Private _previous As CUSTOM_DATA_TABLE_STYLE
   Private _next As CUSTOM_DATA_TABLE_STYLE

   ''' <summary>
   ''' _upperBound is both the next Key to hand out and the count that Size returns (14 here).
   ''' </summary>
   Private Shared _upperBound As Integer
   Private Shared First As CUSTOM_DATA_TABLE_STYLE
   Private Shared Last As CUSTOM_DATA_TABLE_STYLE

 ''' <summary>
 ''' Shared initializers run in textual order, so this sequence fixes every Key. Inserting a style
 ''' here renumbers all the styles after it.
 ''' </summary>
 Public Shared DefineBundlesProducts As CUSTOM_DATA_TABLE_STYLE _
    = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleDefineBundlesProducts")

 ''' <summary>
 ''' The ID ends in "Detail", so the factory looks for a class named
 ''' CustomDataTableStyleMaterialListDetail, not one named after this field.
 ''' </summary>
 Public Shared MaterialList As CUSTOM_DATA_TABLE_STYLE _
= New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleMaterialListDetail")

   Public Shared WorkOrder As CUSTOM_DATA_TABLE_STYLE = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleWorkOrder")

 Public shared ProductSummary as CUSTOM_DATA_TABLE_STYLE _
   = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleProductSummary")

   Public Shared SelectProductsFromJobs As CUSTOM_DATA_TABLE_STYLE _
   = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleSelectProductsFromJobs")

   Public Shared PSJSchedule As CUSTOM_DATA_TABLE_STYLE _
   = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStylePSJSchedule")

   Public Shared JobsToSchedule As CUSTOM_DATA_TABLE_STYLE _
     = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleJobsToSchedule")

   Public Shared BatchList As CUSTOM_DATA_TABLE_STYLE _
      = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleBatchList")

   Public Shared BatchJobs As CUSTOM_DATA_TABLE_STYLE _
      = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleBatchJobs")

   Public Shared BatchWOs As CUSTOM_DATA_TABLE_STYLE _
   = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleBatchWorkOrder")

   ''' <summary>
   ''' This ID names CustomDataTableStyleAvailableInventory, a class the factory can create and
   ''' apply to a DataGrid.
   ''' </summary>
   Public Shared AvailableInventory As CUSTOM_DATA_TABLE_STYLE _
   = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleAvailableInventory")

     Public Shared SelectedLocations As CUSTOM_DATA_TABLE_STYLE _
         = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleSelectedLocations")

   Public Shared ConsideredLocations As CUSTOM_DATA_TABLE_STYLE _
         = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleConsideredLocations")

   Public Shared OptimizerResults As CUSTOM_DATA_TABLE_STYLE _
         = New CUSTOM_DATA_TABLE_STYLE("CustomDataTableStyleOptimizerResults")
   

   ''' <summary>
   ''' The constructor is private, so the shared fields are the only styles. Each one takes the next
   ''' Key and appends itself at the tail.
   ''' </summary>
   Private Sub New(ByVal ID As String)
      Me._id = New System.Text.StringBuilder(ID).ToString()
      Key = _upperBound
      _upperBound += 1

      ' standard linked list construction ... 
      If First Is Nothing Then
         First = Me
      End If
      ' Only the first style finds Last empty. Each later style is double-linked to the previous
      ' tail.
      If Not Last Is Nothing Then
         _previous = Last
         Last._next = Me
      End If
      Last = Me
   End Sub

   Public Shared Function Elements() As System.Collections.IEnumerator
      Return New AnonymousInnerClassEnumeration
   End Function


   Private Class AnonymousInnerClassEnumeration
      Implements System.Collections.IEnumerator

      ''' <summary>
      ''' The enumerator starts at the head when Elements creates it, so separate enumerators never
      ''' share a position.
      ''' </summary>
      Private _ptr As CUSTOM_DATA_TABLE_STYLE = CUSTOM_DATA_TABLE_STYLE.First

      Private _curr As CUSTOM_DATA_TABLE_STYLE

      Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext

         ' Current stays Nothing until the first MoveNext succeeds, and it keeps the final style
         ' after the walk ends.
         Dim A As Boolean = Not (_ptr Is Nothing)
         If A Then
            _curr = _ptr
            _ptr = _ptr._next
         End If

         Return A

      End Function

      Public Sub Reset() Implements System.Collections.IEnumerator.Reset

         _curr = Nothing
         _ptr = CUSTOM_DATA_TABLE_STYLE.First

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

   Public Shared Function FirstItem() As CUSTOM_DATA_TABLE_STYLE
      Return First
   End Function

   Public Shared Function LastItem() As CUSTOM_DATA_TABLE_STYLE

      Return Last

   End Function

   Public Function PrevItem() As CUSTOM_DATA_TABLE_STYLE

      Return _previous

   End Function

   Public Function NextItem() As CUSTOM_DATA_TABLE_STYLE

      Return _next

   End Function

   ''' <summary>
   ''' Walks the whole list and produces no output.
   ''' </summary>
   Public Shared Sub Display()

      Dim Ptr As CUSTOM_DATA_TABLE_STYLE = First

      While Not Ptr Is Nothing
         Ptr = Ptr._next
      End While

   End Sub

   Public Shared Function ReturnItemListAsString() As String

      Dim ptr As CUSTOM_DATA_TABLE_STYLE = First
      Dim sReturn as String = ""

      While not ptr Is Nothing
         ' Every ID is followed by a line feed, including the last one.
         sReturn &= ptr._id.ToString() & Chr(10)
         ptr = ptr._next
      End While
      return sReturn

   End Function


   ' matching an ENUM...

   Public Shared Function MatchKey(ByVal I As Integer) As CUSTOM_DATA_TABLE_STYLE

      Try
         ' Returns the style whose Key equals I, or Nothing when no style has it. For example,
         ' MatchKey(1) returns MaterialList.
         Dim Ptr As CUSTOM_DATA_TABLE_STYLE = FirstItem()
         While (Not Ptr Is Nothing) And (Ptr.Key <> I)
            Ptr = Ptr._next
         End While
         Return Ptr
      Catch e As Exception
         Return Nothing
      End Try

   End Function

   Public Shared  Function MatchStr(ByVal S As String) As CUSTOM_DATA_TABLE_STYLE

      Try
         ' Uses an exact, case-sensitive match on the ID. A Nothing S or an unknown ID returns
         ' Nothing.
         Dim Ptr As CUSTOM_DATA_TABLE_STYLE = FirstItem()
         While (Ptr IsNot Nothing) and (Not S.Equals(Ptr.ToString()))
            Ptr = Ptr._next
         End While
         Return Ptr
      Catch e As Exception
         Return Nothing
      End Try

   End Function

   ''' <summary>
   ''' Runs Display, both lookups and a full enumeration without writing anything, and returns True
   ''' in every case.
   ''' </summary>
   Public Shared function Test() As Boolean

      CUSTOM_DATA_TABLE_STYLE.Display()

      Dim Itm As CUSTOM_DATA_TABLE_STYLE
      dim szTmp as String

      Try
         Itm = CUSTOM_DATA_TABLE_STYLE.MatchKey(1)
         szTmp = Itm.ToString()
      Catch
         szTmp = "could not MatchKey"
      End Try

      Try
         Itm = CUSTOM_DATA_TABLE_STYLE.MatchStr("CustomDataTableStyleMaterialListDetail")
         szTmp = Itm.ToString()
      Catch
         szTmp = "could not MatchStr"
      End Try

      ' Walks all 14 styles, keeping only the last one in Itm.
      Dim Iter As System.Collections.IEnumerator = CUSTOM_DATA_TABLE_STYLE.Elements()

      While Iter.MoveNext()
         Itm = CType(Iter.Current, CUSTOM_DATA_TABLE_STYLE)
      End While

      return True
   End Function


End Class

'	-------------------------------------------------------------------------------------------------------------------------
