/*
 * Holds a fixed set of five named mark operations, doubleMark, singleMark, accessoryLabel,
 * holeLabel and intersectLabel, each with an ID and a short Description code, and keeps them in a
 * static doubly linked list. Creating each static instance calls the private constructor, which
 * gives it the next Key and appends it to the tail. Callers can get an item by Key, by ID or by
 * Description, walk the list by hand with FirstItem and NextItem, or enumerate it with Elements.
 * Key values and list order come only from the order of the static fields.
 */
using System;
using System.Text;


namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public sealed class ARCHICAD_MARK_OPERATIONS  
    {
      private string ID;
      /// <summary>
      /// Key is a public field, and MatchKey reads it directly, so reassigning it after creation
      /// changes which item MatchKey finds.
      /// </summary>
      public  int    Key;
      public  string Description;
      // Tie To Doubly Linked List
      private ARCHICAD_MARK_OPERATIONS   Prev;
      private ARCHICAD_MARK_OPERATIONS   Nxt;
      /// <summary>
      /// UpperBound is both the next Key and the count that Size reports; First and Last mark the
      /// list ends and are shared by every instance.
      /// </summary>
      private static int  UpperBound = 0;
      private static ARCHICAD_MARK_OPERATIONS First = null;
      private static ARCHICAD_MARK_OPERATIONS Last = null;

      /// <summary>
      /// Links the new item after the current Last, or makes it First if the list is empty, and
      /// then makes it Last. This only works because the static counter and list ends above are
      /// initialized before the instance fields at the bottom of the class.
      /// </summary>
      private ARCHICAD_MARK_OPERATIONS (string ID, string Description)
      {
         this.ID = new StringBuilder(ID).ToString();
         this.Description = Description;
         // With five items, doubleMark gets Key 0 and intersectLabel gets Key 4.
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
      /// Every call starts a new walk from First, independent of any other enumerator.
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
      /// Returns 5 here, the number of constructor calls made by the static fields.
      /// </summary>
      public static int Size()
      {
         return UpperBound;
      }

      public static ARCHICAD_MARK_OPERATIONS FirstItem()
      {
         return First;
      }
      
      public static ARCHICAD_MARK_OPERATIONS LastItem()
      {
         return Last; 
      }
      
      /// <summary>
      /// PrevItem on doubleMark and NextItem on intersectLabel both return null.
      /// </summary>
      public ARCHICAD_MARK_OPERATIONS PrevItem()
      {
         return Prev; 
      }
      
      public ARCHICAD_MARK_OPERATIONS NextItem()
      {
         return Nxt; 
      }

      public static void Display()
      {
         for (ARCHICAD_MARK_OPERATIONS it = First; it != null; it = it.Nxt)  {} 
      }

      public static string ReturnItemListAsString()
      {
		  var it = First;
          string itemsAsString = "";
         for (; it != null; it = it.Nxt)
         {
            // Builds the result one item at a time, so five items give five lines, each ending in
            // a line feed (char 10).
            itemsAsString = itemsAsString + it.ID.ToString() + (char) 10;
         }
         return itemsAsString;
	  }

      /// <summary>
      /// Linear walk from First; MatchKey(1) returns singleMark, and a Key with no item, such as 9,
      /// gives null.
      /// </summary>
      public static ARCHICAD_MARK_OPERATIONS MatchKey(int I)
      {
         ARCHICAD_MARK_OPERATIONS it;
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
      /// The match is exact and case-sensitive against the ID, so only the spelling in the
      /// constructor call matches; a null S or no match gives null.
      /// </summary>
      public static ARCHICAD_MARK_OPERATIONS MatchStr(string S)
      {
         ARCHICAD_MARK_OPERATIONS it;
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
      /// Matches the Description code rather than the ID, so MatchDesc("SM") returns singleMark; a
      /// null S or no match gives null.
      /// </summary>
      public static ARCHICAD_MARK_OPERATIONS MatchDesc(string S)
      {
         ARCHICAD_MARK_OPERATIONS it;
         try
         {
            it = FirstItem();
            for (; it != null && ! S.Equals(it.Description); it = it.Nxt)
            {
               
            }
         }
         catch (Exception)
         {
            return null;
         }
         return it;
      }

      /// <summary>
      /// Calls each lookup and then the enumerator, discarding any exception from a lookup, and
      /// finally returns true.
      /// </summary>
      public static bool Test()
      {
         Display();
         ARCHICAD_MARK_OPERATIONS it;
         try
         {
            it = MatchKey(1); 
            it.ToString();
         }
         catch (Exception) {}

         try
         {
            it = MatchStr("SingleMark"); 
            it.ToString();
         }
         catch (Exception) {}
		
		  try
		  {
			  it = MatchDesc(singleMark.Description);
			  it.ToString();
		  }
		  catch (Exception) { }

		  System.Collections.IEnumerator items = Elements();
		  while (items.MoveNext())
         {
            it = (ARCHICAD_MARK_OPERATIONS) items.Current;
         }
         return true;		 
	 }
	    /// <summary>
	    /// The order of these five fields sets each Key and the list order, so inserting one in the
	    /// middle shifts the Key of every field after it.
	    /// </summary>
	    public static ARCHICAD_MARK_OPERATIONS doubleMark = new ARCHICAD_MARK_OPERATIONS("doubleMark", "DM");
		public static ARCHICAD_MARK_OPERATIONS singleMark = new ARCHICAD_MARK_OPERATIONS("singleMark", "SM");
		public static ARCHICAD_MARK_OPERATIONS accessoryLabel = new ARCHICAD_MARK_OPERATIONS("accessoryLabel", "AL");
		 public static ARCHICAD_MARK_OPERATIONS holeLabel = new ARCHICAD_MARK_OPERATIONS("holeLabel", "HL");
		 public static ARCHICAD_MARK_OPERATIONS intersectLabel = new ARCHICAD_MARK_OPERATIONS("intersectLabel", "IL");
	/// <summary>
	/// Ptr points at the node the next MoveNext will return, and Curr holds the node returned last;
	/// Current is null until MoveNext has succeeded once.
	/// </summary>
	class AnonymousInnerClassEnumeration : System.Collections.IEnumerator
	{
		ARCHICAD_MARK_OPERATIONS Ptr;
		ARCHICAD_MARK_OPERATIONS Curr;

         public AnonymousInnerClassEnumeration()
         {
            this.Ptr = ARCHICAD_MARK_OPERATIONS.First;
         }

         /// <summary>
         /// Moves Curr to Ptr and advances Ptr along Nxt, and returns false once Ptr is null after
         /// the last item.
         /// </summary>
         public bool MoveNext()
         {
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
