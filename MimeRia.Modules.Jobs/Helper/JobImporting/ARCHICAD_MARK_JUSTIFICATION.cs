/*
 * Defines a closed set of three named instances, left, right and centered, each with an ID text
 * and a Description text, and links them into one static doubly linked list in the order their
 * static fields are created. The private constructor does all of the numbering and linking, so
 * each Key is the instance's creation position and Size is the number of instances. Lookups walk
 * the list from First by Key, by ID or by Description. Elements returns the same order through a
 * nested enumerator. All list state is static and shared by every caller.
 */
using System;
using System.Text;


namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public sealed class ARCHICAD_MARK_JUSTIFICATION  
    {
      /// <summary>
      /// ID is what ToString returns and what MatchStr compares against; Description is compared
      /// only by MatchDesc.
      /// </summary>
      private string ID;
      public int   Key;
      public  string Description;
      // Tie To Doubly Linked List
      private ARCHICAD_MARK_JUSTIFICATION Prev;
      private ARCHICAD_MARK_JUSTIFICATION Nxt;
      /// <summary>
      /// UpperBound counts the instances built so far and supplies the next Key; First and Last are
      /// the two ends of the list and stay null until the first constructor call.
      /// </summary>
      private static int  UpperBound = 0;
      private static ARCHICAD_MARK_JUSTIFICATION First = null;
      private static ARCHICAD_MARK_JUSTIFICATION Last = null;

      /// <summary>
      /// Appends the new instance at the tail: the first one becomes First, and each later one is
      /// linked both ways with the current Last. UpperBound, First and Last are declared above the
      /// instance fields at the bottom, so their initializers run before any constructor; if the
      /// instances were moved above them, those initializers would reset the counter and the list
      /// after the linking.
      /// </summary>
      private ARCHICAD_MARK_JUSTIFICATION (string ID, string Description)
      {
         this.ID = new StringBuilder(ID).ToString();
         this.Description = Description;
         // Keys are zero-based creation positions, so left is 0, right is 1 and centered is 2.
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
      /// Each call returns a new enumerator that starts at First, so separate loops do not share a
      /// position.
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
      /// Size is 3 here, because the constructor is private and only the static fields below call
      /// it.
      /// </summary>
      public static int Size()
      {
         return UpperBound;
      }

      public static ARCHICAD_MARK_JUSTIFICATION FirstItem()
      {
         return First;
      }
      
      public static ARCHICAD_MARK_JUSTIFICATION LastItem()
      {
         return Last; 
      }
      
      /// <summary>
      /// Prev is null on FirstItem and Nxt is null on LastItem, and that null ends a walk in either
      /// direction.
      /// </summary>
      public ARCHICAD_MARK_JUSTIFICATION PrevItem()
      {
         return Prev; 
      }
      
      public ARCHICAD_MARK_JUSTIFICATION NextItem()
      {
         return Nxt; 
      }

      public static void Display()
      {
         for (ARCHICAD_MARK_JUSTIFICATION it = First; it != null; it = it.Nxt)  {} 
      }

      public static string ReturnItemListAsString()
      {
		  var it = First;
          string itemsAsString = "";
         for (; it != null; it = it.Nxt)
         {
            // Each ID is followed by a line feed (char 10), so the three items give three lines
            // with a trailing line feed; with no items the result is empty.
            itemsAsString = itemsAsString + it.ID.ToString() + (char) 10;
         }
         return itemsAsString;
	  }

      /// <summary>
      /// Walks from First until an item's Key equals I, so MatchKey(1) returns right; a key with no
      /// match, such as 7, gives null.
      /// </summary>
      public static ARCHICAD_MARK_JUSTIFICATION MatchKey(int I)
      {
         ARCHICAD_MARK_JUSTIFICATION it;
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
      /// Compares S with each ID using String.Equals, which is ordinal and case-sensitive; the
      /// result is null when nothing matches or when S is null.
      /// </summary>
      public static ARCHICAD_MARK_JUSTIFICATION MatchStr(string S)
      {
         ARCHICAD_MARK_JUSTIFICATION it;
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
      /// Compares S with each Description instead of the ID, so MatchDesc("10") returns right; the
      /// result is null when nothing matches or when S is null.
      /// </summary>
      public static ARCHICAD_MARK_JUSTIFICATION MatchDesc(string S)
      {
         ARCHICAD_MARK_JUSTIFICATION it;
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
      /// Runs each lookup and then the enumerator, catching any exception from a lookup, and
      /// returns true once the walk is done.
      /// </summary>
      public static bool Test()
      {
         Display();
         ARCHICAD_MARK_JUSTIFICATION it;
         try
         {
            it = MatchKey(1); 
            it.ToString();
         }
         catch (Exception) {}

         try
         {
            it = MatchStr("right"); 
            it.ToString();
         }
         catch (Exception) {}

		  try
		  {
			  it = MatchDesc(right.Description);
			  it.ToString();
		  }
		  catch (Exception) { }

		  System.Collections.IEnumerator items = Elements();
		  while (items.MoveNext())
         {
            it = (ARCHICAD_MARK_JUSTIFICATION) items.Current;
         }
         return true;		 
	 }
        
	
	 /// <summary>
	 /// Declaration order fixes both Key values and list order, so a new value added at the end
	 /// gets the next Key and the existing Keys stay the same.
	 /// </summary>
	 public static ARCHICAD_MARK_JUSTIFICATION left = new ARCHICAD_MARK_JUSTIFICATION("left", "0");
	 public static ARCHICAD_MARK_JUSTIFICATION right = new ARCHICAD_MARK_JUSTIFICATION("right", "10");
	 public static ARCHICAD_MARK_JUSTIFICATION centered = new ARCHICAD_MARK_JUSTIFICATION("centered", "20");
	    /// <summary>
	    /// Forward-only enumerator in which Ptr holds the next node to hand out and Curr holds the
	    /// node last returned, so Current is null before the first MoveNext.
	    /// </summary>
	    class AnonymousInnerClassEnumeration : System.Collections.IEnumerator
	{
		ARCHICAD_MARK_JUSTIFICATION Ptr;
		ARCHICAD_MARK_JUSTIFICATION Curr;

         public AnonymousInnerClassEnumeration()
         {
            this.Ptr = ARCHICAD_MARK_JUSTIFICATION.First;
         }

         public bool MoveNext()
         {
            // Returns false once Ptr has gone past Last, and Curr then stays on the last item.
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
