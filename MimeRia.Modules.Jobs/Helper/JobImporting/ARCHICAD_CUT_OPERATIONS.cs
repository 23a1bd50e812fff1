/*
 * Defines five cut operations as a type-safe enumeration. Each static instance is built once,
 * takes the next integer key and is appended to a static doubly linked list. Lookups by key, id or
 * description, and the enumerator, all walk that list from the first item, so order and keys
 * follow the textual order of the instance fields.
 */
using System;
using System.Text;
using System.Collections;
namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	// Sysnopsis:
	//   This class defines a cut operation enumeration.
	//
	public class ARCHICAD_CUT_OPERATIONS
	{
		// Data Members
		private int _key;
		private string _description;
		private string id;
		/// <summary>
		/// Links to neighbours in creation order; the first item has no _prev and the last has no
		/// _next.
		/// </summary>
		private ARCHICAD_CUT_OPERATIONS _prev;
		private ARCHICAD_CUT_OPERATIONS _next;
		/// <summary>
		/// Must stay above the instance fields. Static initializers run in textual order, so moving
		/// this below them would reset the count after the instances are built and make Size return
		/// 0.
		/// </summary>
		private static int _upperBound = 0;
		private static ARCHICAD_CUT_OPERATIONS _first;
		private static ARCHICAD_CUT_OPERATIONS _last;
		// Attribute Members
		// Operation Members

		private ARCHICAD_CUT_OPERATIONS(string id):
									this(id, "") {}

		/// <summary>
		/// The key is the count of earlier instances. The first instance also becomes _first, and
		/// each later one is chained after the current _last.
		/// </summary>
		private ARCHICAD_CUT_OPERATIONS(string id, string description)
		{
		    this.id = new System.Text.StringBuilder(id).ToString();
			_description = description;
			_key = _upperBound;
			_upperBound++;

			if (_first == null)
			{
				_first = this;
			}
			if (_last != null)
			{
				_prev = _last;
				_last._next = this;
			}
			_last = this;
		}

        /// <summary>
        /// Starts at _first when created. MoveNext sets the current item and then advances, so the
        /// first MoveNext yields the first item and it returns false once past the last.
        /// </summary>
        class AnonymousInnerClassEnumeration : System.Collections.IEnumerator
        {
            private ARCHICAD_CUT_OPERATIONS _ptr;

            public AnonymousInnerClassEnumeration()
            {
                _ptr = ARCHICAD_CUT_OPERATIONS._first;
            }

            public bool MoveNext()
            {
                bool state = !(_ptr == null);
                if (state)
                {
                    _curr = _ptr;
                    _ptr = _ptr._next;
                }
                return state;
            }
            bool System.Collections.IEnumerator.MoveNext()
            {
                return MoveNext();
            }
            public void Reset()
            {
                _curr = null;
            }
            void System.Collections.IEnumerator.Reset()
            {
                Reset();
            }

            private ARCHICAD_CUT_OPERATIONS _curr;
            public object current
            {
                get
                {
                    return _curr;
                }
            }
            object System.Collections.IEnumerator.Current
            {
                get
                {
                    return current;
                }
            }
        }
        /// <summary>
        /// Each call returns a new enumerator starting at the first item.
        /// </summary>
        public static  System.Collections.IEnumerator Elements()
		{
			return new AnonymousInnerClassEnumeration();
		}

		/// <summary>
		/// Counts instances built so far, which is five once the static fields are initialized.
		/// </summary>
		public static int Size()
		{
			return _upperBound;
		}

		public static ARCHICAD_CUT_OPERATIONS FirstItem()
		{
			return _first;
		}

		public static ARCHICAD_CUT_OPERATIONS LastItem()
		{
			return _last;
		}

		public static void  Display()
		{
			for (ARCHICAD_CUT_OPERATIONS ptr = _first; ptr != null; ptr = ptr._next)
			{
			}
		}

		/// <summary>
		/// Joins each id followed by a newline, in creation order.
		/// </summary>
		public static string ReturnItemListAsString() // added to return the total list of enumeration ids
		{
			ARCHICAD_CUT_OPERATIONS ptr = _first;
			string buffer = "";
			for (; ptr != null; ptr = ptr._next)
			{
				buffer = buffer + ptr.id + '\n';
			}
			return buffer;
		}

		public static ARCHICAD_CUT_OPERATIONS MatchKey(int I)
		{
			// A key with no item, such as 5, ends in null: the search runs off the end and the
			// resulting exception is turned into null.
			ARCHICAD_CUT_OPERATIONS returnValue;
			try{
				returnValue = FirstItem();
				for (; (returnValue != null) & returnValue.Key != I; returnValue = returnValue._next);
			}catch(System.Exception){
				return null;
			}
			return returnValue;
		}

		public static ARCHICAD_CUT_OPERATIONS MatchStr(string s)
		{
			// Compares against ToString, which is the id, so "roundCut" matches and "RND" does
			// not; no match gives null.
			ARCHICAD_CUT_OPERATIONS returnValue;
			try{
				returnValue = FirstItem();
				for (; (returnValue != null) & !s.Equals(returnValue.ToString()); returnValue = returnValue._next);
			}catch(System.Exception){
				return null;
			}
			return returnValue;
		}
		// matches the description against an enumeration value...Input is a string
		public static ARCHICAD_CUT_OPERATIONS MatchDesc(string s)
		{
			// Compares against the short description, so "RND" finds roundCut; no match, or a null
			// argument, gives null.
			ARCHICAD_CUT_OPERATIONS returnValue;
			try{
				returnValue = FirstItem();
				for (; returnValue != null && !s.Equals(returnValue.Description); returnValue = returnValue._next);
			}catch(System.Exception){
				return null;
			}
			return returnValue;
		}

		public override string ToString()
		{
			return id;
		}

		public int Key
		{
			get
			{
				return _key;
			}
		}

		public string Description
		{
			get
			{
				return _description;
			}
		}

		public ARCHICAD_CUT_OPERATIONS PrevItem()
		{
			return _prev;
		}

		public ARCHICAD_CUT_OPERATIONS NextItem()
		{
			return _next;
		}

		// So this reflects the type-safe enumeration pattern.
		// A value for each of our enumerations
		public static ARCHICAD_CUT_OPERATIONS rightEndCut = 
            new ARCHICAD_CUT_OPERATIONS("rightEndCut", "RE");
		/// <summary>
		/// Declaration order sets the keys: rightEndCut 0, leftEndCut 1, roundCut 2, rectangularCut
		/// 3, ovalCut 4.
		/// </summary>
		public static ARCHICAD_CUT_OPERATIONS leftEndCut = 
            new ARCHICAD_CUT_OPERATIONS("leftEndCut", "LE");
		public static ARCHICAD_CUT_OPERATIONS roundCut = 
            new ARCHICAD_CUT_OPERATIONS("roundCut", "RND");
		public static ARCHICAD_CUT_OPERATIONS rectangularCut = 
            new ARCHICAD_CUT_OPERATIONS("rectangularCut", "RECT");
		public static ARCHICAD_CUT_OPERATIONS ovalCut = 
            new ARCHICAD_CUT_OPERATIONS("ovalCut", "OVAL");

	}
}
