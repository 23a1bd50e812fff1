/*
 * Represents one XML element whose unqualified "ID" attribute and text content bind to public
 * fields, with plain properties reading and writing those fields.
 */
using System.ComponentModel;
using System;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface
{
    /// <summary>
    /// One mapping from a type ID (an attribute) to its text value (the element text).
    /// </summary>
    [Serializable]
    [XmlType(TypeName = "ValidationType")]
    public partial class ValidationType
    {
        /// <summary>
        /// XmlSerializer reads and writes these public fields directly, so renaming them leaves
        /// their XML names unchanged.
        /// </summary>
        [XmlAttribute("ID", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __ID;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlText(DataType = "string")]
        public string __Value;
        /// <summary>
        /// XmlIgnore keeps the wrapper properties from being serialized a second time alongside
        /// their fields.
        /// </summary>
        [XmlIgnore]
        public string ID
        {
            get
            {
                return this.__ID;
            }
            set
            {
                this.__ID = value;
            }
        }
        [XmlIgnore]
        public string Value
        {
            get
            {
                return this.__Value;
            }
            set
            {
                this.__Value = value;
            }
        }
    }
}
