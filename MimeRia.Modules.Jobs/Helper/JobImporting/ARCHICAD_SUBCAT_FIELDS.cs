/*
 * Defines nine named values, PlanName through Field4, as static instances with an ID and a Key,
 * and keeps them in a static doubly linked list. Building each static field calls the private
 * constructor, which gives it the next Key and appends it to the tail. Lookups by Key or by ID
 * walk from First, and Elements enumerates the same order. The Keys therefore depend only on the
 * order of the static fields.
 */
using System;
using System.Text;


namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public sealed class ARCHICAD_SUBCAT_FIELDS  
    {
      private string ID;
      /// <summary>
      /// Key is public, and MatchKey compares against it directly, so the value set by the
      /// constructor must stay unchanged for lookups to match the list position.
      /// </summary>
      public int   Key;
      // Tie To Doubly Linked List
      private ARCHICAD_SUBCAT_FIELDS Prev;
      private ARCHICAD_SUBCAT_FIELDS Nxt;
      /// <summary>
      /// UpperBound gives the next Key and serves as the count; declaring it, First and Last before
      /// the instance fields makes sure they are initialized before the constructor runs.
      /// </summary>
      private static int  UpperBound = 0;
      private static ARCHICAD_SUBCAT_FIELDS First = null;
      private static ARCHICAD_SUBCAT_FIELDS Last = null;

      /// <summary>
      /// Adds the instance at the tail, links it both ways with the previous Last when there is
      /// one, and then moves Last to it.
      /// </summary>
      private ARCHICAD_SUBCAT_FIELDS (string ID)
      {
         this.ID = new StringBuilder(ID).ToString();
         // For example, SubCategory gets 4 and Field4, the last of the nine, gets 8.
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
      /// Returns a separate enumerator per call, positioned before First.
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
      /// Returns 9 here, one more than the highest Key.
      /// </summary>
      public static int Size()
      {
         return UpperBound;
      }

      public static ARCHICAD_SUBCAT_FIELDS FirstItem()
      {
         return First;
      }
      
      public static ARCHICAD_SUBCAT_FIELDS LastItem()
      {
         return Last; 
      }
      
      /// <summary>
      /// Walking back from LastItem with PrevItem visits Field4 down to PlanName and then returns
      /// null.
      /// </summary>
      public ARCHICAD_SUBCAT_FIELDS PrevItem()
      {
         return Prev; 
      }
      
      public ARCHICAD_SUBCAT_FIELDS NextItem()
      {
         return Nxt; 
      }

      public static void Display()
      {
         for (ARCHICAD_SUBCAT_FIELDS it = First; it != null; it = it.Nxt)  {} 
      }

      public static string ReturnItemListAsString()
      {
		  var it = First;
          string itemsAsString = "";
         for (; it != null; it = it.Nxt)
         {
            // Each of the nine IDs is written on its own line, followed by a line feed (char 10);
            // an empty list would give an empty string.
            itemsAsString = itemsAsString + it.ID.ToString() + (char) 10;
         }
         return itemsAsString;
	  }

      /// <summary>
      /// MatchKey(1) returns Story and MatchKey(5) returns Field1; MatchKey(9) returns null.
      /// </summary>
      public static ARCHICAD_SUBCAT_FIELDS MatchKey(int I)
      {
         ARCHICAD_SUBCAT_FIELDS it;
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
      /// The comparison is ordinal and case-sensitive, so "field1" finds nothing and returns null,
      /// as does a null S.
      /// </summary>
      public static ARCHICAD_SUBCAT_FIELDS MatchStr(string S)
      {
         ARCHICAD_SUBCAT_FIELDS it;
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
      /// Calls each lookup and the enumerator, ignoring any exception from a lookup, and returns
      /// true.
      /// </summary>
      public static bool Test()
      {
         Display();
         ARCHICAD_SUBCAT_FIELDS it;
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
            it = (ARCHICAD_SUBCAT_FIELDS) items.Current;
         }
         return true;		 
	 }
	    
	 
	 /// <summary>
	 /// These nine declarations fix the Keys from 0 to 8 in the order written.
	 /// </summary>
	 public static ARCHICAD_SUBCAT_FIELDS PlanName = new ARCHICAD_SUBCAT_FIELDS("PlanName");
	 public static ARCHICAD_SUBCAT_FIELDS Story = new ARCHICAD_SUBCAT_FIELDS("Story");
	 public static ARCHICAD_SUBCAT_FIELDS ArchicadID = new ARCHICAD_SUBCAT_FIELDS("ArchicadID");
	 public static ARCHICAD_SUBCAT_FIELDS RecordType = new ARCHICAD_SUBCAT_FIELDS("RecordType");
	 public static ARCHICAD_SUBCAT_FIELDS SubCategory = new ARCHICAD_SUBCAT_FIELDS("SubCategory");
	 public static ARCHICAD_SUBCAT_FIELDS Field1 = new ARCHICAD_SUBCAT_FIELDS("Field1");
	 public static ARCHICAD_SUBCAT_FIELDS Field2 = new ARCHICAD_SUBCAT_FIELDS("Field2");
	 public static ARCHICAD_SUBCAT_FIELDS Field3 = new ARCHICAD_SUBCAT_FIELDS("Field3");
	 public static ARCHICAD_SUBCAT_FIELDS Field4 = new ARCHICAD_SUBCAT_FIELDS("Field4");
	    /// <summary>
	    /// Ptr holds the next node and Curr the node last returned, so Current is null until
	    /// MoveNext first succeeds.
	    /// </summary>
	    class AnonymousInnerClassEnumeration : System.Collections.IEnumerator
	{
		ARCHICAD_SUBCAT_FIELDS Ptr;
		ARCHICAD_SUBCAT_FIELDS Curr;

         public AnonymousInnerClassEnumeration()
         {
            this.Ptr = ARCHICAD_SUBCAT_FIELDS.First;
         }

         public bool MoveNext()
         {
            // Once the walk passes Field4, Ptr is null and MoveNext returns false.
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
