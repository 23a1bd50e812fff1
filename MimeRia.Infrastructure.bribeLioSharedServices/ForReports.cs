using System;
using System.Collections;

namespace MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
{
    public abstract partial class ISFT
    {
        /// <summary>The item of this item's list whose description is the given string, ignoring case, or null.</summary>
        public ISFT MatchStringCaseInsensitive(string description)
        {
            IEnumerator items = Enumerator();
            while (items.MoveNext())
                if (string.Equals(((ISFT)items.Current).Description, description, StringComparison.OrdinalIgnoreCase))
                    return (ISFT)items.Current;
            return null;
        }
    }

    /// <summary>A value list, reached through any of its items.</summary>
    public class SYREVANPrototypeCollection
    {
        private ISFT item;

        public static implicit operator SYREVANPrototypeCollection(ISFT item)
        {
            return new SYREVANPrototypeCollection { item = item };
        }

        public IEnumerator Enumerator()
        {
            return item.Enumerator();
        }
    }
}
