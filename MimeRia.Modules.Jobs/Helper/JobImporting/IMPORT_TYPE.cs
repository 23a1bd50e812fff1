/*
 * Keeps a fixed set of import types as static instances chained into a doubly linked list. Each
 * private constructor call takes the next key from the shared UpperBound counter and appends
 * itself after Last, so list order is creation order. Lookups by key, by ID string or by
 * description all walk the chain from First through Nxt. The nested enumerator walks the same
 * chain.
 */
using System;
using System.Text;
using System.Collections;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
//========================================================================================
// Description: This class is used for obtaining import types used for
//				importing design drawings.  New types can be added when needed.
//

    public sealed class IMPORT_TYPE{
	/*======================
	 * Fields
	 =======================*/
	private String ID ;
	/// <summary>
	/// Position in creation order, starting at 0; MatchKey searches on it.
	/// </summary>
	public int Key ;
	public String Description ;
	/// <summary>
	/// Neighbours in the chain; both stay null for an instance that is alone in the list.
	/// </summary>
	private IMPORT_TYPE Prev, Nxt ;
	private static int UpperBound;
	private static IMPORT_TYPE First, Last;

    /// <summary>
    /// Static initializers run in declaration order, so Archicad gets Key 0 and becomes First, and
    /// Optiframe gets Key 1 and becomes Last, leaving UpperBound at 2.
    /// </summary>
    public static IMPORT_TYPE IMPORT_TYPE_Archicad = new IMPORT_TYPE("IMPORT_TYPE_Archicad", "ArchiCad Design Drawing"); 
	public static IMPORT_TYPE IMPORT_TYPE_Optiframe = new IMPORT_TYPE("IMPORT_TYPE_Optiframe", "OptiFrame Design Drawing"); 
		

	
	
	/*======================
	 * Constructor
	 =======================*/
	private IMPORT_TYPE(String ID, String Description) {
		
        this.ID = new StringBuilder(ID).ToString();

		this.Description = Description;
		// Post-increment: the key equals the number of instances built before this one, and
		// UpperBound ends up as the total count.
		Key = UpperBound++; // each create a new object 0..n;
		
		// Only the first instance created sets First; later ones leave it alone.
		if( First == null )
			First = this;

		// Links the new instance after the current tail in both directions before it becomes the
		// tail.
		if( Last != null ) {
			Prev = Last; Last.Nxt = this;
		}
		Last = this;

	}

	/*======================
	 * Class Methods
	 =======================*/
	public static IEnumerator Elements() {
		// Each call returns a new enumerator positioned before First.
		return (IEnumerator)new AnonymousInnerClassEnumeration();
	}
	/*
	 * Override object methods 
	 */
    public override String ToString() {
        // ToString gives the ID, which is the text MatchStr compares against.
        return ID;
    }
	
	
	public static int Size() {return UpperBound;}
	public static IMPORT_TYPE FirstItem() { return First; }
	public static IMPORT_TYPE LastItem() { return Last; }
	public IMPORT_TYPE PrevItem() { return Prev; }
	public IMPORT_TYPE NextItem() { return Nxt; }
	public static void Display() {
		
		for(IMPORT_TYPE P = First; P != null; P = P.Nxt) {
		}
	}

    public static String ReturnItemListAsString()
    {
        IMPORT_TYPE P = First;
        String reportStr = "";
        for (; P != null; P = P.Nxt)
        {
            reportStr = reportStr + P.ID.ToString() + '\n';
        }
        return reportStr;
    }
	


	/*--------------------------------------------------------------
	 *  Search functions
	 */
    public static IMPORT_TYPE MatchKey(int I)
    {
        // Walks from First until a key matches; running past Last leaves P null, so null means no
        // match.
        IMPORT_TYPE P;
        try
        {

            P = IMPORT_TYPE.FirstItem();
            while ((P != null) && !(P.Key == I))
            {
                P = P.Nxt;
            }

        }
        catch (Exception)
        {
            return null;
        }
        return P;
    }
    /// <summary>
    /// Case-sensitive comparison against each ID, for example "IMPORT_TYPE_Archicad" returns the
    /// Archicad instance; a null S throws inside the try and returns null.
    /// </summary>
    public static IMPORT_TYPE MatchStr(String S) {
        IMPORT_TYPE P;
        try
        {

            P = IMPORT_TYPE.FirstItem();
            while ((P != null) && (!S.Equals(P.ToString())))
            {
                P = P.Nxt;
            }
        }
        catch (Exception)
        {
            return null;
        }
		return P;
	}
    /// <summary>
    /// Same walk as MatchStr but compares against Description, so "OptiFrame Design Drawing"
    /// returns the Optiframe instance.
    /// </summary>
    public static IMPORT_TYPE MatchDesc(String S)
    {
        IMPORT_TYPE P;
        try
        {

            P = IMPORT_TYPE.FirstItem();
            while ((P != null) && (!S.Equals(P.Description)))
            {
                P = P.Nxt;
            }

        }
        catch (Exception)
        {
            return null;
        }
        return P;
    }


    /// <summary>
    /// Looks up key 1, an ID and a description, then walks the enumeration, swallowing any
    /// exception; the only return value is true.
    /// </summary>
    public static bool Test()
    {
        Display();
        IMPORT_TYPE P;

        try
        {
            P = IMPORT_TYPE.MatchKey(1);
            P.ToString();
        }
        catch (Exception) { }

        try
        {
            P = IMPORT_TYPE.MatchStr("IMPORT_TYPE_Archicad");
            P.ToString();
        }
        catch (Exception) { }

        try
        {
            P = IMPORT_TYPE.MatchDesc(IMPORT_TYPE.IMPORT_TYPE_Archicad.Description);
            P.ToString();
        }
        catch (Exception) { }

        IEnumerator et = Elements();
        while (et.MoveNext())
        {
            P = (IMPORT_TYPE)et.Current;
        }

        return true;
    }
   

	/*======================
	 * Class Enumerations
	 =======================*/
	private class AnonymousInnerClassEnumeration : IEnumerator
	{
		/*
		* Constructors 
		*/
		public AnonymousInnerClassEnumeration() {
			Ptr = First;
		}


		public bool MoveNext() {
            // Curr takes the pending item and Ptr moves on, so the first call yields First and the
            // call after Last returns false.
            bool rb = (Ptr != null);
            if (rb) { Curr = Ptr; Ptr = Ptr.Nxt; }
            return rb;

		}

		public void Reset() {
			Curr = null;
		}

		public Object Current {get { return Curr; }}

		private IMPORT_TYPE Ptr, Curr ;

        /// <summary>
        /// Explicit interface members forward to the public ones so both call paths behave the
        /// same.
        /// </summary>
        bool IEnumerator.MoveNext()
        {
            return MoveNext();
        }
        void IEnumerator.Reset()
        {
            Reset();
        }
        object IEnumerator.Current
        {
            get
            {
                return Current;
            }
        }
	}

}
}
