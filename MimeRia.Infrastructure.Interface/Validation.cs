/*
 * Holds one validation rule in serialized XML form: an ID attribute on a <Validation> element,
 * plus child elements for validation type, display option, message id and a regular expression.
 * Values are kept as strings with no parsing, so the regular expression is stored as text and
 * never compiled here. The properties forward to the fields and are hidden from the serializer, so
 * each value is emitted once.
 */
using System.ComponentModel;
using System;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface
{
    [Serializable]
    [XmlType(TypeName = "Validation")]
    public class Validation
    {
        /// <summary>
        /// ID is the only value mapped as an attribute; the rest are child elements.
        /// </summary>
        [XmlAttribute("ID", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __ID;
        /// <summary>
        /// IsNullable false means a null field is left out entirely rather than written as an empty
        /// element marked nil. Qualified form places the child element in the type's namespace
        /// instead of no namespace.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement("ValidationType", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "string")]
        public string __ValidationType;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement("DisplayOption", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "string")]
        public string __DisplayOption;
        [XmlElement("MessageID", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __MessageID;
        /// <summary>
        /// The pattern is stored as element text. Characters such as &lt; and &amp; are escaped on
        /// write and restored on read, so the expression round-trips unchanged.
        /// </summary>
        [XmlElement("RegularExpression", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __RegularExpression;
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
        public string ValidationType
        {
            get
            {
                return this.__ValidationType;
            }
            set
            {
                this.__ValidationType = value;
            }
        }

        [XmlIgnore]
        public string DisplayOption
        {
            get
            {
                return this.__DisplayOption;
            }
            set
            {
                this.__DisplayOption = value;
            }
        }
        [XmlIgnore]
        public string MessageID
        {
            get
            {
                return this.__MessageID;
            }
            set
            {
                this.__MessageID = value;
            }
        }
        [XmlIgnore]
        public string RegularExpression
        {
            get
            {
                return this.__RegularExpression;
            }
            set
            {
                this.__RegularExpression = value;
            }
        }
    }
}
