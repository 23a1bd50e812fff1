/*
 * Defines a message record for XML serialization. Each value sits in a public string field that
 * XmlSerializer writes as an attribute of a <Message> element, except the value, which becomes the
 * element's text. The matching public properties only read and write those fields and are marked
 * XmlIgnore, so every value appears once in the XML. Nothing is checked or converted, so the
 * severity and log level stay plain strings exactly as read.
 */
using System.ComponentModel;
using System;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface
{
    [Serializable]
    [XmlType(TypeName = "Message")]
    public class Message
    {
        /// <summary>
        /// Fields mapped with Unqualified form are written as attributes with no namespace prefix.
        /// A field left null is left out of the element entirely, so a reader cannot tell a null
        /// value from a missing attribute.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("Id", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __Id;
        [XmlAttribute("Type", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __Type;
        [XmlAttribute("Title", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __Title;
        /// <summary>
        /// Mapped with XmlText, so this is the element's inner text rather than an attribute. The
        /// serializer allows only one member of a type to carry this mapping.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlText(DataType = "string")]
        public string __Value;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("SeverityLevel", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __SeverityLevel;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("LogLevel", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __LogLevel;
        /// <summary>
        /// XmlIgnore stops the serializer from emitting the property as well as its backing field,
        /// which would otherwise write the same value twice.
        /// </summary>
        [XmlIgnore]
        public string Id
        {
            get
            {
                return this.__Id;
            }
            set
            {
                this.__Id = value;
            }
        }

        [XmlIgnore]
        public string Type
        {
            get
            {
                return this.__Type;
            }
            set
            {
                this.__Type = value;
            }
        }
        [XmlIgnore]
        public string Title
        {
            get
            {
                return this.__Title;
            }
            set
            {
                this.__Title = value;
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
        [XmlIgnore]
        public string SeverityLevel
        {
            get
            {
                return this.__SeverityLevel;
            }
            set
            {
                this.__SeverityLevel = value;
            }
        }
        [XmlIgnore]
        public string LogLevel
        {
            get
            {
                return this.__LogLevel;
            }
            set
            {
                this.__LogLevel = value;
            }
        }

    }

}
