using System;
using System.Collections;
using System.Reflection;

namespace MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
{
    /// <summary>
    /// An item of a named value list. Enumerator walks every item of the item's list in the order
    /// the items were declared.
    /// </summary>
    [Serializable]
    public abstract partial class ISFT
    {
        public abstract string Name { get; }
        public abstract string Description { get; }
        public abstract object Tag { get; }
        public abstract IEnumerator Enumerator();

        /// <summary>
        /// The item that the list's facade class holds in the static field of the given name
        /// (Configs.ISFT.MatchString("NarrowChars") is Configs.NarrowChars), or null.
        /// </summary>
        public abstract ISFT MatchString(string fieldName);
    }

    /// <summary>
    /// The list shared by one facade class's static prototypes; each prototype adds itself as it is
    /// built.
    /// </summary>
    [Serializable]
    public class SYREVANSharedSupport
    {
        private readonly Type facadeType;
        internal readonly ArrayList Items = new ArrayList();

        public SYREVANSharedSupport(Type facadeType)
        {
            this.facadeType = facadeType;
        }

        public ISFT FirstItem()
        {
            return Items.Count > 0 ? (ISFT)Items[0] : null;
        }

        /// <summary>The name of the facade class's static field that holds the item.</summary>
        internal string FieldName(ISFT item)
        {
            foreach (FieldInfo field in facadeType.GetFields(BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Static | BindingFlags.FlattenHierarchy))
                if (field.GetValue(null) == item) return field.Name;
            return null;
        }

        internal ISFT FieldItem(string fieldName)
        {
            FieldInfo field = facadeType.GetField(fieldName, BindingFlags.Public | BindingFlags.Static);
            return field == null ? null : field.GetValue(null) as ISFT;
        }
    }

    /// <summary>
    /// One named item: Name is the facade field's name, Description the string it was built with (a
    /// setting's path, a column's header), and Tag carries its value (a setting's default, a column's
    /// attributes).
    /// </summary>
    [Serializable]
    public class SYREVANPrototype : ISFT
    {
        private readonly SYREVANSharedSupport support;
        private readonly string name;
        private readonly object tag;
        private readonly int key;

        public SYREVANPrototype(ref SYREVANSharedSupport support, string name)
            : this(ref support, name, null)
        {
        }

        public SYREVANPrototype(ref SYREVANSharedSupport support, string name, object tag)
        {
            this.support = support;
            this.name = name;
            this.tag = tag;
            key = support.Items.Add(this);
        }

        private string fieldName;

        /// <summary>The name of the facade's field that holds the item (Configs.MathVariance.Name is "MathVariance").</summary>
        public override string Name { get { return fieldName ?? (fieldName = support.FieldName(this)) ?? name; } }
        public override string Description { get { return name; } }
        public override object Tag { get { return tag; } }

        /// <summary>
        /// The item's position in its list, 0 for the first declared.
        /// </summary>
        public int Key { get { return key; } }

        public override ISFT MatchString(string fieldName)
        {
            return support.FieldItem(fieldName);
        }

        public override IEnumerator Enumerator()
        {
            return support.Items.GetEnumerator();
        }

        public override string ToString()
        {
            return name;
        }
    }

    /// <summary>
    /// Base of the value-list classes: FirstItem reaches the class's list and SelectedItem holds
    /// the instance's choice, the first item until another is set.
    /// </summary>
    [Serializable]
    public abstract class SYREVANFacadeBase
    {
        private ISFT selectedItem;

        public abstract ISFT FirstItem { get; }

        public ISFT SelectedItem
        {
            get { return selectedItem ?? FirstItem; }
            set { selectedItem = value; }
        }

        /// <summary>
        /// Selects the item at the given position (0 is the first); a position past the list
        /// leaves the selection as it is.
        /// </summary>
        public void SetSelectedItem(int index)
        {
            IEnumerator items = FirstItem.Enumerator();
            for (int i = 0; items.MoveNext(); i++)
            {
                if (i == index)
                {
                    selectedItem = (ISFT)items.Current;
                    return;
                }
            }
        }
    }
}
