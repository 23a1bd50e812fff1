/*
 * Defines a serializable mark record made of string and int properties, and a typed collection for
 * it whose EntityChanged event passes handler registration straight through to the base
 * collection.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    /// <summary>
    /// Mark geometry is stored as strings, with no parsing or validation.
    /// </summary>
    [Serializable()]
    public class Markoperation : bribeLioBusinessEntityBase
    {
        #region MemberVariables

        private string markType;
        private string label;
        private string x1;
        private string x2;
        private string justification;


        /// <summary>
        /// The explicit zero equals the int default. No code here assigns an ID, so it stays 0
        /// until a caller sets it.
        /// </summary>
        private int markOperationID = 0;

        private string state;
        /// <summary>
        /// Nothing in this class increments Version or checks it on assignment; callers set it
        /// directly.
        /// </summary>
        private int version;
        #endregion

        #region Properties

        public string MarkType
        {
            get { return markType; }
            set { markType = value; }
        }

        public string Label
        {
            get { return label; }
            set { label = value; }
        }


        public string X1
        {
            get { return x1; }
            set { x1 = value; }
        }

        public string X2
        {
            get { return x2; }
            set { x2 = value; }
        }


        public string Justification
        {
            get { return justification; }
            set { justification = value; }
        }

         

        public int MarkOperationID
        {
            get { return markOperationID; }
            set { markOperationID = value; }
        }

        public string State
        {
            get { return state; }
            set { state = value; }
        }

        public int Version
        {
            get { return version; }
            set { version = value; }
        }
	

        #endregion
    }

    /// <summary>
    /// Adds no members besides the event below; storage, indexing and raising EntityChanged come
    /// from bribeLioCollectionBase&lt;Markoperation&gt;.
    /// </summary>
    [Serializable()]    
    public class MarkoperationCollection: bribeLioCollectionBase<Markoperation>
    {
        /// <summary>
        /// Overrides the base event and forwards handlers to it, so code that raises the base event
        /// reaches handlers attached through this one.
        /// </summary>
        public override event EntityChangedHandler EntityChanged
        {
            add { base.EntityChanged += value; }
            remove { base.EntityChanged -= value; }
        }
    }
}
