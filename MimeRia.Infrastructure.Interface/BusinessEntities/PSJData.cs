/*
 * Models one node of a tree typed by PSJNodeType, linked upward through Parent and downward
 * through a lazily created Children collection. GetFullPathName walks the parent chain to build a
 * path string, GetTreeNodeKey combines identifiers into a key, and NewEntity creates the PSJBase
 * entity named by the node type.
 */
using System;
using System.Windows.Forms;
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class PSJData
    {
        private string description = string.Empty;
        private int uid;
        private PSJNodeType nodeType;
        private string status = string.Empty;
        private int parentId = 1;
        private string state = string.Empty;
        private string fullPathName = string.Empty;
        private PSJData parent;
        private PSJDataCollection children;

        private int primaryKey;
        private int version;

        public int UID
        {
            get { return uid; }
            set { uid = value; }
        }

        public string GetFullPathName()
        {           
            fullPathName = string.Empty;
            GenerateFullPathName(this);
            // The helper appends a backslash after every description, and this line removes every
            // backslash, so for a Site "S" under Project "P" the buffer "P\S\" becomes "PS".
            fullPathName = fullPathName.Replace("\\", "");
            return fullPathName;
        }

        /// <summary>
        /// Prepends the node's Description unless the node is a Product, then recurses into the
        /// parent until a node with no parent is reached, so the root's description ends up
        /// leftmost.
        /// </summary>
        private void GenerateFullPathName(PSJData data)
        {
            if (data.NodeType != PSJNodeType.Product)
                fullPathName = data.Description + "\\" + fullPathName;

            // If data is root return fullpath
            if (data.parent != null)
                GenerateFullPathName(data.parent);
        }

        /// <summary>
        /// Searches only the direct children and returns the first with a matching PrimaryKey, or
        /// null; reading Children creates an empty collection if none exists, so a childless node
        /// also gives null.
        /// </summary>
        public PSJData FindChildren(int primaryKey)
        {
            foreach (PSJData data in Children)
            {
                if (data.PrimaryKey == primaryKey)
                    return data;
            }
            return null;
        }

        public string GetTreeNodeKey()
        {
            // Key has the form ParentID|UID|PrimaryKey|NodeType, for example 1|5|12|Site for an
            // unparented Site node with UID 5 and PrimaryKey 12.
            return ParentID + "|" + UID + "|" + PrimaryKey.ToString() + "|" + NodeType.ToString();
        }

        public PSJBase NewEntity()
        {
            PSJBase entity = null;
            // The enum member name must match a PSJBase-derived type in this namespace that
            // Type.GetType can resolve and that has a public parameterless constructor.
            Type nt = Type.GetType("MimeRia.Infrastructure.Interface.BusinessEntities."
                                         + nodeType.ToString());
            entity = (PSJBase)Activator.CreateInstance(nt);
            entity.ParentID = ParentID;
            return entity;
        }

        public static string GetDescription(Enum value)
        {
            // The value must be a declared member, because the field is looked up by its ToString
            // text; when the field has no DescriptionAttribute the plain member name is returned.
            System.Reflection.FieldInfo fi = value.GetType().GetField(value.ToString());
            DescriptionAttribute[] attributes =
               (DescriptionAttribute[])fi.GetCustomAttributes(
               typeof(DescriptionAttribute), false);
            if (attributes.Length > 0)
                return attributes[0].Value;
            else
                return value.ToString();
        }

        public int ParentID
        {
            get
            {
                // A linked Parent takes precedence over the stored parentId, so setting ParentID
                // has no visible effect while Parent is non-null.
                if (parent != null)
                    return parent.uid;
                else
                    return parentId;
            }
            set { parentId = value; }
        }

        public string Description
        {
            get { return description; }
            set { description = value; }
        }

        public string State
        {
            get { return state; }
            set { state = value; }
        }

        public string Status
        {
            get { return status; }
            set { status = value; }
        }

        public int Version
        {
            get { return version; }
            set { version = value; }
        }

        public PSJNodeType NodeType
        {
            get { return nodeType; }
            set { nodeType = value; }
        }

        public PSJData Parent
        {
            get { return parent; }
            set { parent = value; }
        }

        public int PrimaryKey
        {
            get { return primaryKey; }
            set { primaryKey = value; }
        }

        public bool IsNew
        {
            get { return uid == 0; }
        }

        public PSJDataCollection Children
        {
            get
            {
                if (children == null)
                    children = new PSJDataCollection();
                return children;
            }
            set
            {
                children = value;
            }
        }
    }

    public class PSJDataCollection : bribeLioCollectionBase<PSJData> { }
}
