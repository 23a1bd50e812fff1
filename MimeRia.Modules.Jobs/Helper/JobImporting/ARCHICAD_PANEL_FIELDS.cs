/*
 * Lists ten named values, PlanName through PanelArea, as static instances of the class, each
 * holding only its ID text and a Key. Each static initializer calls the private constructor, which
 * numbers the instance by creation order and appends it to a static doubly linked list. Lookups by
 * Key or by ID walk that list from First, and Elements gives a forward enumerator in the same
 * order.
 */
using System;
using System.Text;


namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public sealed class ARCHICAD_PANEL_FIELDS  
    {
      private string ID;
      /// <summary>
      /// Key equals the instance's creation position, from 0 for PlanName to 9 for PanelArea.
      /// </summary>
      public int   Key;
      // Tie To Doubly Linked List
      private ARCHICAD_PANEL_FIELDS Prev;
      private ARCHICAD_PANEL_FIELDS Nxt;
      /// <summary>
      /// These static fields must stay declared above the instance fields at the bottom, so that
      /// they are initialized before any constructor runs and the constructor's increments and
      /// links are not overwritten.
      /// </summary>
      private static int  UpperBound = 0;
      private static ARCHICAD_PANEL_FIELDS First = null;
      private static ARCHICAD_PANEL_FIELDS Last = null;

      /// <summary>
      /// Appends to the tail of the list: if First is null this instance becomes First; otherwise
      /// it is linked both ways with Last. It then becomes Last.
      /// </summary>
      private ARCHICAD_PANEL_FIELDS (string ID)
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
      /// Returns a new enumerator each time, starting at First.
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
      /// Returns 10 for this class, because only the ten static fields below call the private
      /// constructor.
      /// </summary>
      public static int Size()
      {
         return UpperBound;
      }

      public static ARCHICAD_PANEL_FIELDS FirstItem()
      {
         return First;
      }
      
      public static ARCHICAD_PANEL_FIELDS LastItem()
      {
         return Last; 
      }
      
      /// <summary>
      /// The list is linked both ways, so a walk back from LastItem along PrevItem visits PanelArea
      /// down to PlanName and then reaches null.
      /// </summary>
      public ARCHICAD_PANEL_FIELDS PrevItem()
      {
         return Prev; 
      }
      
      public ARCHICAD_PANEL_FIELDS NextItem()
      {
         return Nxt; 
      }

      public static void Display()
      {
         for (ARCHICAD_PANEL_FIELDS it = First; it != null; it = it.Nxt)  {} 
      }

      public static string ReturnItemListAsString()
      {
		  var it = First;
          string itemsAsString = "";
         for (; it != null; it = it.Nxt)
         {
            // Each of the ten IDs goes on its own line, ending with a line feed (char 10).
            itemsAsString = itemsAsString + it.ID.ToString() + (char) 10;
         }
         return itemsAsString;
	  }

      /// <summary>
      /// MatchKey(1) stops at Story; MatchKey(10) finds no item and returns null.
      /// </summary>
      public static ARCHICAD_PANEL_FIELDS MatchKey(int I)
      {
         ARCHICAD_PANEL_FIELDS it;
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
      /// Exact, case-sensitive comparison of S with each ID; MatchStr("Story") returns Story, and a
      /// null S or an unknown name returns null.
      /// </summary>
      public static ARCHICAD_PANEL_FIELDS MatchStr(string S)
      {
         ARCHICAD_PANEL_FIELDS it;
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
      /// Runs both lookups and then the enumerator, swallowing any exception from a lookup, and
      /// returns true at the end.
      /// </summary>
      public static bool Test()
      {
         Display();
         ARCHICAD_PANEL_FIELDS it;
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
            it = (ARCHICAD_PANEL_FIELDS) items.Current;
         }
         return true;		 
	 }
	    
	 
	 /// <summary>
	 /// The declaration order below fixes each Key and the list order, so adding a value at the end
	 /// keeps the existing Keys the same.
	 /// </summary>
	 public static ARCHICAD_PANEL_FIELDS PlanName = new ARCHICAD_PANEL_FIELDS("PlanName");
	 public static ARCHICAD_PANEL_FIELDS Story = new ARCHICAD_PANEL_FIELDS("Story");
	 public static ARCHICAD_PANEL_FIELDS ArchicadID = new ARCHICAD_PANEL_FIELDS("ArchicadID");
	 public static ARCHICAD_PANEL_FIELDS RecordType = new ARCHICAD_PANEL_FIELDS("RecordType");
	 public static ARCHICAD_PANEL_FIELDS PanelNumber = new ARCHICAD_PANEL_FIELDS("PanelNumber");
	 public static ARCHICAD_PANEL_FIELDS PanelLength = new ARCHICAD_PANEL_FIELDS("PanelLength");
	 public static ARCHICAD_PANEL_FIELDS PanelWidth = new ARCHICAD_PANEL_FIELDS("PanelWidth");
	 public static ARCHICAD_PANEL_FIELDS PanelDepth = new ARCHICAD_PANEL_FIELDS("PanelDepth");
	 public static ARCHICAD_PANEL_FIELDS PanelWeight = new ARCHICAD_PANEL_FIELDS("PanelWeight");
	 public static ARCHICAD_PANEL_FIELDS PanelArea = new ARCHICAD_PANEL_FIELDS("PanelArea");
	    /// <summary>
	    /// Ptr is the next node to return and Curr the last one returned, so Current is null before
	    /// MoveNext first returns true.
	    /// </summary>
	    class AnonymousInnerClassEnumeration : System.Collections.IEnumerator
	{
		ARCHICAD_PANEL_FIELDS Ptr;
		ARCHICAD_PANEL_FIELDS Curr;

         public AnonymousInnerClassEnumeration()
         {
            this.Ptr = ARCHICAD_PANEL_FIELDS.First;
         }

         public bool MoveNext()
         {
            // Once Ptr goes past PanelArea, MoveNext returns false and Curr keeps the last item.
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
