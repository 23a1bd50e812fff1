/*
 * Defines eighteen named values, PlanName through PlanCreatedDateTime, as static instances that
 * carry only an ID and a Key. The private constructor numbers each instance in creation order and
 * appends it to a static doubly linked list shared by the whole class. MatchKey and MatchStr find
 * an item by walking that list from First. Elements and FirstItem or NextItem give forward
 * traversal, LastItem or PrevItem give backward traversal, and Size reports how many instances
 * exist.
 */
using System;
using System.Text;


namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public sealed class ARCHICAD_PIECE_FIELDS  
    {
      private string ID;
      /// <summary>
      /// Key is assigned once, in the constructor, and MatchKey relies on it staying equal to the
      /// item's position in the list.
      /// </summary>
      public int   Key;
      // Tie To Doubly Linked List
      private ARCHICAD_PIECE_FIELDS Prev;
      private ARCHICAD_PIECE_FIELDS Nxt;
      /// <summary>
      /// UpperBound, First and Last are declared ahead of the instance fields, so their
      /// initializers run first; the constructor then increments UpperBound and relinks First and
      /// Last without those values being reset afterwards.
      /// </summary>
      private static int  UpperBound = 0;
      private static ARCHICAD_PIECE_FIELDS First = null;
      private static ARCHICAD_PIECE_FIELDS Last = null;

      /// <summary>
      /// Each call adds exactly one node at the tail and increments UpperBound by one, so the list
      /// order always matches the Key order.
      /// </summary>
      private ARCHICAD_PIECE_FIELDS (string ID)
      {
         this.ID = new StringBuilder(ID).ToString();
         // For example, PlanName gets 0, Qty gets 8, Length gets 15 and PlanCreatedDateTime gets
         // 17.
         Key = UpperBound;
         UpperBound++;
         if (First == null)
            First = this; 
         if (Last != null) 
         {
             Prev = Last;
             Last.Nxt = this;
         }
         Last = this;
	   }

      /// <summary>
      /// Each enumerator starts at First and is independent of every other one.
      /// </summary>
      public static System.Collections.IEnumerator Elements()
      {
           return new AnonymousInnerClassEnumeration();
      }

      public override string ToString()
      {
         return ID; 
      }

      /// <summary>
      /// Returns 18 here, which is one more than the highest Key.
      /// </summary>
      public static int Size()
      {
         return UpperBound;
      }

      public static ARCHICAD_PIECE_FIELDS FirstItem()
      {
         return First;
      }
      
      public static ARCHICAD_PIECE_FIELDS LastItem()
      {
         return Last; 
      }
      
      /// <summary>
      /// PrevItem on PlanName and NextItem on PlanCreatedDateTime return null, and that null ends a
      /// manual walk.
      /// </summary>
      public ARCHICAD_PIECE_FIELDS PrevItem()
      {
         return Prev; 
      }
      
      public ARCHICAD_PIECE_FIELDS NextItem()
      {
         return Nxt; 
      }

      public static void Display()
      {
         for (ARCHICAD_PIECE_FIELDS it = First; it != null; it = it.Nxt)  {} 
      }

      public static string ReturnItemListAsString()
      {
		  var it = First;
          string itemsAsString = "";
         for (; it != null; it = it.Nxt)
         {
            // The eighteen IDs are joined in Key order, each followed by a line feed (char 10).
            itemsAsString = itemsAsString + it.ID.ToString() + (char) 10;
         }
         return itemsAsString;
	  }

      /// <summary>
      /// Walks from First comparing Keys, so MatchKey(1) gives Story and MatchKey(16) gives
      /// DecimalLength; a Key of 18 or more, or a negative Key, gives null.
      /// </summary>
      public static ARCHICAD_PIECE_FIELDS MatchKey(int I)
      {
         ARCHICAD_PIECE_FIELDS it;
         try
         {
            it = FirstItem();
            for (; (it != null) & (it.Key != I); it = it.Nxt)  {}; 
         }
         catch (Exception)
         {
            return null;
         }
         return it;
      }

      /// <summary>
      /// Uses String.Equals, which is ordinal and case-sensitive, so "length" does not find Length;
      /// a null S also gives null.
      /// </summary>
      public static ARCHICAD_PIECE_FIELDS MatchStr(string S)
      {
         ARCHICAD_PIECE_FIELDS it;
         try
         {
            it = FirstItem();
            for (; (it != null) & ! S.Equals(it.ToString()); it = it.Nxt) {};
         }
         catch (Exception)
         {
            return null;
         }
         return it;
      }
      

      /// <summary>
      /// Runs each lookup and then the enumerator, ignoring any exception from a lookup, and
      /// returns true.
      /// </summary>
      public static bool Test()
      {
         Display();
         ARCHICAD_PIECE_FIELDS it;
         try
         {
            it = MatchKey(1); 
            it.ToString();
         }
         catch (Exception) {}

         try
         {
            it = MatchStr("Story"); 
            it.ToString();
         }
         catch (Exception) {}
		
	
		  System.Collections.IEnumerator items = Elements();
		  while (items.MoveNext())
         {
            it = (ARCHICAD_PIECE_FIELDS) items.Current;
         }
         return true;		 
	 }
	    	 
	 /// <summary>
	 /// Appending new values at the end of this block keeps existing Keys stable, while inserting
	 /// one earlier renumbers every value after it.
	 /// </summary>
	 public static ARCHICAD_PIECE_FIELDS PlanName = new ARCHICAD_PIECE_FIELDS("PlanName");
	 public static ARCHICAD_PIECE_FIELDS Story = new ARCHICAD_PIECE_FIELDS("Story");
	 public static ARCHICAD_PIECE_FIELDS ArchicadID = new ARCHICAD_PIECE_FIELDS("ArchicadID");
	 public static ARCHICAD_PIECE_FIELDS RecordType = new ARCHICAD_PIECE_FIELDS("RecordType");
	 public static ARCHICAD_PIECE_FIELDS PlotID = new ARCHICAD_PIECE_FIELDS("PlotID");
	 public static ARCHICAD_PIECE_FIELDS PanelID = new ARCHICAD_PIECE_FIELDS("PanelID");
	 public static ARCHICAD_PIECE_FIELDS BundleID = new ARCHICAD_PIECE_FIELDS("BundleID");
	 public static ARCHICAD_PIECE_FIELDS CutOrder = new ARCHICAD_PIECE_FIELDS("CutOrder");
	 public static ARCHICAD_PIECE_FIELDS Qty = new ARCHICAD_PIECE_FIELDS("Qty");
	 public static ARCHICAD_PIECE_FIELDS Comment = new ARCHICAD_PIECE_FIELDS("Comment");
	 public static ARCHICAD_PIECE_FIELDS XpertID = new ARCHICAD_PIECE_FIELDS("XpertID");
	 public static ARCHICAD_PIECE_FIELDS ProductName = new ARCHICAD_PIECE_FIELDS("ProductName");
	 public static ARCHICAD_PIECE_FIELDS IsCuttable = new ARCHICAD_PIECE_FIELDS("IsCuttable");
	 public static ARCHICAD_PIECE_FIELDS IsBlocking = new ARCHICAD_PIECE_FIELDS("IsBlocking");
	 public static ARCHICAD_PIECE_FIELDS UnitOfMeasure = new ARCHICAD_PIECE_FIELDS("UnitOfMeasure");
	 public static ARCHICAD_PIECE_FIELDS Length = new ARCHICAD_PIECE_FIELDS("Length");
	 public static ARCHICAD_PIECE_FIELDS DecimalLength = new ARCHICAD_PIECE_FIELDS("DecimalLength");
	 public static ARCHICAD_PIECE_FIELDS PlanCreatedDateTime = new ARCHICAD_PIECE_FIELDS("PlanCreatedDateTime");
	    /// <summary>
	    /// Holds the node to return next in Ptr and the node last returned in Curr, so Current is
	    /// null before the first MoveNext.
	    /// </summary>
	    class AnonymousInnerClassEnumeration : System.Collections.IEnumerator
	{
		ARCHICAD_PIECE_FIELDS Ptr;
		ARCHICAD_PIECE_FIELDS Curr;

         public AnonymousInnerClassEnumeration()
         {
            this.Ptr = ARCHICAD_PIECE_FIELDS.First;
         }

         public bool MoveNext()
         {
            // Advances one node per call and returns false once the node after
            // PlanCreatedDateTime, which is null, is reached.
            bool hasMore = Ptr != null;
            if (hasMore)
            {
               Curr = Ptr;
               Ptr = Ptr.Nxt;
            }
            return hasMore;
		
		 }
		
		 public void Reset()
         {
            Curr = null;
         }

         public object Current
         {
            get
            {
               return Curr;
            }
		
         }
	
	}

	}
}
