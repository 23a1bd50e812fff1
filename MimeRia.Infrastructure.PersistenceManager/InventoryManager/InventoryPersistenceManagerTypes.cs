/*
 * Implements a class-based enumeration of the inventory persistence manager kinds. When the class
 * is initialised, each static instance links itself into a static doubly linked list and takes its
 * key from a running counter. Lookups by key, id or description walk that list from the first
 * item, and Elements returns an IEnumerator over it. The description holds the manager class name
 * that InventoryPersistenceManagerFactory turns into a type. The Names enum mirrors the ids, with
 * Undefined for strings that match none of them.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Collections; 

namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    public class InventoryPersistenceManagerTypes
    {
        public enum Names
        {
            TJProductPersistenceManagerType,
            NonTJProductPersistenceManagerType,
            NullPersistenceManagerType,
            Undefined
        }

        private int _key;
        private String _description;
        private String _id;
        /// <summary>
        /// Counts the instances created so far, which also makes it the key of the next instance.
        /// </summary>
        private static int _upperBound;
        private InventoryPersistenceManagerTypes _prev = null;
        private InventoryPersistenceManagerTypes _next = null;
        /// <summary>
        /// These explicit null initialisers are declared before the three instances at the end of
        /// the class. Static initialisers run in text order, so moving the instances above this
        /// line would let these nulls wipe the list after it was built.
        /// </summary>
        private static InventoryPersistenceManagerTypes _first = null;
        private static InventoryPersistenceManagerTypes _last = null;

        private InventoryPersistenceManagerTypes(String id)
        {
            new InventoryPersistenceManagerTypes(id, "");
        }

        /// <summary>
        /// Appends this instance to the end of the list. Built in declaration order, the TJ type
        /// gets key 0, the non-TJ type key 1 and the null type key 2.
        /// </summary>
        private InventoryPersistenceManagerTypes(String id, String description)
        {
            _id = id;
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


        public static IEnumerator Elements()
        {
            return new AnonymousInnerClassEnumeration();
        }


        /// <summary>
        /// With the three instances declared below, this returns 3.
        /// </summary>
        public static int Size()
        {
            return _upperBound;
        }

        public static InventoryPersistenceManagerTypes FirstItem()
        {
            return _first;
        }

        public static InventoryPersistenceManagerTypes LastItem()
        {
            return _last;
        }

        public static void Display()
        {
            InventoryPersistenceManagerTypes ptr = _first;
            while (ptr != null)
            {

                ptr = ptr._next;
            }
        }

        /// <summary>
        /// Gives each id followed by a newline, for example
        /// "TJProductPersistenceManagerType\nNonTJProductPersistenceManagerType\nNullPersistenceManagerType\n".
        /// </summary>
        public static String ReturnItemListAsString()
        {
            InventoryPersistenceManagerTypes ptr = _first;
            System.Text.StringBuilder theList = new System.Text.StringBuilder();
            while (ptr != null)
            {
                theList.Append(ptr.ToString());
                theList.Append("\n");
                ptr = ptr._next;
            }

            return theList.ToString();
        }

        /// <summary>
        /// Returns null when no key matches. For example, MatchKey(1) returns the non-TJ type.
        /// </summary>
        public static InventoryPersistenceManagerTypes MatchKey(int i)
        {
            InventoryPersistenceManagerTypes ptr = InventoryPersistenceManagerTypes.FirstItem();
            while (ptr != null && ptr.Key() != i)
            {
                ptr = ptr.NextItem();
            }
            return ptr;
        }

        public static InventoryPersistenceManagerTypes MatchStr(String s)
        {
            InventoryPersistenceManagerTypes ptr = InventoryPersistenceManagerTypes.FirstItem();

            // Compares the id with string inequality, which is ordinal and case-sensitive. Returns
            // null when nothing matches.
            while (ptr != null && ptr.ToString() != s)
            {
                ptr = ptr.NextItem();
            }

            return ptr;
        }

        public static InventoryPersistenceManagerTypes MatchDescription(String s)
        {
            InventoryPersistenceManagerTypes ptr = InventoryPersistenceManagerTypes.FirstItem();

            while (ptr != null && ptr.Description() != s)
            {
                ptr = ptr.NextItem();
            }

            return ptr;
        }

        /// <summary>
        /// The case-sensitive Equals check runs first, so "nullpersistencemanagertype" returns
        /// Undefined even though Enum.Parse is told to ignore case.
        /// </summary>
        public static InventoryPersistenceManagerTypes.Names EnumName(String s)
        {
            Type t = typeof(InventoryPersistenceManagerTypes.Names);
            foreach (string item in Enum.GetNames(t))
            {
                if (item.Equals(s))
                {
                    return (InventoryPersistenceManagerTypes.Names)Enum.Parse(t, s, true);
                }
            }
            return InventoryPersistenceManagerTypes.Names.Undefined;
        }

        public override String ToString()
        {
            return _id.ToString();
        }

        public int Key()
        {
            return _key;
        }

        public String Description()
        {
            return _description;
        }

        public InventoryPersistenceManagerTypes PrevItem()
        {
            return _prev;
        }

        public InventoryPersistenceManagerTypes NextItem()
        {
            return _next;
        }

        /// <summary>
        /// Declaration order sets list order and keys, and therefore the order in which
        /// InventoryPersistenceManager tries the managers.
        /// </summary>
        public static InventoryPersistenceManagerTypes TJProductPersistenceManager = new InventoryPersistenceManagerTypes("TJProductPersistenceManagerType", "TJProductInventoryPersistenceManager");

        public static InventoryPersistenceManagerTypes NonTJProductPersistenceManager = new InventoryPersistenceManagerTypes("NonTJProductPersistenceManagerType", "NonTJProductInventoryPersistenceManager");

        public static InventoryPersistenceManagerTypes NullPersistenecManager = new InventoryPersistenceManagerTypes("NullPersistenceManagerType", "NullInventoryPersistenceManager"); 
  
        /// <summary>
        /// Walks the linked list from the first item, independent of any other enumerator.
        /// </summary>
        private class AnonymousInnerClassEnumeration : IEnumerator
        {
            private InventoryPersistenceManagerTypes _ptr = null;
            private InventoryPersistenceManagerTypes _curr = null;

            public AnonymousInnerClassEnumeration()
            {
                _ptr = _first;
            }

            public bool MoveNext()
            {
                // Returns false once the end is passed, and Current keeps the last item.
                bool ret = (_ptr != null);
                if (ret)
                {
                    _curr = _ptr;
                    _ptr = _ptr._next;
                }

                return ret;
            }

            public void Reset()
            {
                _ptr = _first;
                _curr = null;
            }

            /// <summary>
            /// Null before the first MoveNext and after Reset.
            /// </summary>
            public Object Current
            {
                get { return _curr; }
            }
        }
    }
}
