/*
 * Defines five named values, PlaceHolder, Piece, Cuts, Marks and PanelDefinition, as static
 * instances that carry an ID and a Key. The private constructor gives each the next Key and
 * appends it to a static doubly linked list, so the list order and the Keys both follow the
 * declaration order. Callers resolve a value by Key or by ID through a walk from First, or visit
 * all of them through Elements.
 */
using System;
using System.Text;


namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public sealed class ARCHICAD_RECORD_TYPE  
    {
      private string ID;
      /// <summary>
      /// Key is the zero-based creation position, so PlaceHolder is 0 and PanelDefinition is 4.
      /// </summary>
      public int   Key;
      // Tie To Doubly Linked List
      private ARCHICAD_RECORD_TYPE Prev;
      private ARCHICAD_RECORD_TYPE Nxt;
      /// <summary>
      /// These statics are initialized before the instance fields at the bottom because they are
      /// declared first; reversing that order would reset them after the instances were linked.
      /// </summary>
      private static int  UpperBound = 0;
      private static ARCHICAD_RECORD_TYPE First = null;
      private static ARCHICAD_RECORD_TYPE Last = null;

      /// <summary>
      /// Makes the new instance First when the list is empty, otherwise links it after Last, and in
      /// both cases makes it the new Last.
      /// </summary>
      private ARCHICAD_RECORD_TYPE (string ID)
      {
         this.ID = new StringBuilder(ID).ToString();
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
      /// A new enumerator is built on each call, beginning at First.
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
      /// Returns 5, the number of static instances below.
      /// </summary>
      public static int Size()
      {
         return UpperBound;
      }

      public static ARCHICAD_RECORD_TYPE FirstItem()
      {
         return First;
      }
      
      public static ARCHICAD_RECORD_TYPE LastItem()
      {
         return Last; 
      }
      
      /// <summary>
      /// Prev and Nxt are null at the two ends, so PrevItem on PlaceHolder and NextItem on
      /// PanelDefinition return null.
      /// </summary>
      public ARCHICAD_RECORD_TYPE PrevItem()
      {
         return Prev; 
      }
      
      public ARCHICAD_RECORD_TYPE NextItem()
      {
         return Nxt; 
      }

      public static void Display()
      {
         for (ARCHICAD_RECORD_TYPE it = First; it != null; it = it.Nxt)  {} 
      }

      public static string ReturnItemListAsString()
      {
		  var it = First;
          string itemsAsString = "";
         for (; it != null; it = it.Nxt)
         {
            // The five IDs come out in Key order, one per line, each ending in a line feed (char
            // 10).
            itemsAsString = itemsAsString + it.ID.ToString() + (char) 10;
         }
         return itemsAsString;
	  }

      /// <summary>
      /// MatchKey(1) returns Piece and MatchKey(3) returns Marks; a Key with no item returns null.
      /// </summary>
      public static ARCHICAD_RECORD_TYPE MatchKey(int I)
      {
         ARCHICAD_RECORD_TYPE it;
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
      /// Exact, case-sensitive match of S against each ID, so MatchStr("Piece") returns Piece; a
      /// null S or an unknown name returns null.
      /// </summary>
      public static ARCHICAD_RECORD_TYPE MatchStr(string S)
      {
         ARCHICAD_RECORD_TYPE it;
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
      /// Runs both lookups and then the enumerator, catching any exception from a lookup, and
      /// returns true.
      /// </summary>
      public static bool Test()
      {
         Display();
         ARCHICAD_RECORD_TYPE it;
         try
         {
            it = MatchKey(1); 
            it.ToString();
         }
         catch (Exception) {}

         try
         {
            it = MatchStr("Piece"); 
            it.ToString();
         }
         catch (Exception) {}
		
	
		  System.Collections.IEnumerator items = Elements();
		  while (items.MoveNext())
         {
            it = (ARCHICAD_RECORD_TYPE) items.Current;
         }
         return true;		 
	 }
	    
	 
	 /// <summary>
	 /// The Keys follow this order, so appending a new record type at the end leaves the existing
	 /// numbers unchanged.
	 /// </summary>
	 public static ARCHICAD_RECORD_TYPE PlaceHolder = new ARCHICAD_RECORD_TYPE("PlaceHolder");
	 public static ARCHICAD_RECORD_TYPE Piece = new ARCHICAD_RECORD_TYPE("Piece");
	 public static ARCHICAD_RECORD_TYPE Cuts = new ARCHICAD_RECORD_TYPE("Cuts");
	 public static ARCHICAD_RECORD_TYPE Marks = new ARCHICAD_RECORD_TYPE("Marks");
	 public static ARCHICAD_RECORD_TYPE PanelDefinition = new ARCHICAD_RECORD_TYPE("PanelDefinition");
	    /// <summary>
	    /// Ptr is the node still to be returned and Curr the node returned last, so Current stays
	    /// null until the first successful MoveNext.
	    /// </summary>
	    class AnonymousInnerClassEnumeration : System.Collections.IEnumerator
	{
		ARCHICAD_RECORD_TYPE Ptr;
		ARCHICAD_RECORD_TYPE Curr;

         public AnonymousInnerClassEnumeration()
         {
            this.Ptr = ARCHICAD_RECORD_TYPE.First;
         }

         public bool MoveNext()
         {
            // Returns true for each of the five items in order, then false.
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
