/*
 * Describes a service entry for XML configuration, with fields for module name, name, work item
 * id, instance class, interface type, the class and interface physical paths, and free text. Each
 * value is a public string field that XmlSerializer maps to an attribute of a <Service> element,
 * and the text field becomes the element's content. The public properties are plain pass-throughs
 * marked XmlIgnore. No value is parsed or checked, so type names and paths are stored exactly as
 * read.
 */
using System.ComponentModel;
using System;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface
{
    [Serializable]
    [XmlType(TypeName = "Service")]
    public class Service
    {
        /// <summary>
        /// Every attribute is typed xs:string through DataType, so the serializer writes the text
        /// verbatim. A null field produces no attribute at all, and reading it back leaves the
        /// field null.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("ModuleName", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __ModuleName;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("Name", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __Name;
        [XmlAttribute("WorkItemId", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __WorkItemId;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("InstanceClass", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __InstanceClass;
        [XmlAttribute("InterfaceType", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __InterfaceType;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("ClassPhysicalPath", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __ClassPhysicalPath;
        [XmlAttribute("InterfacePhysicalPath", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __InterfacePhysicalPath;
        /// <summary>
        /// Becomes the text node of &lt;Service&gt;, so whatever sits between the start and end
        /// tags is read into this field.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlText(DataType = "string")]
        public string __Value;
        /// <summary>
        /// The properties hold no state of their own. Reading or writing one goes straight to the
        /// matching double-underscore field, so code may use either the property or the field and
        /// see the same value.
        /// </summary>
        [XmlIgnore]
        public string ModuleName
        {
            get
            {
                return this.__ModuleName;
            }
            set
            {
                this.__ModuleName = value;
            }
        }
        [XmlIgnore]
        public string Name
        {
            get
            {
                return this.__Name;
            }
            set
            {
                this.__Name = value;
            }
        }
        [XmlIgnore]
        public string WorkItemId
        {
            get
            {
                return this.__WorkItemId;
            }
            set
            {
                this.__WorkItemId = value;
            }
        }
        [XmlIgnore]
        public string InstanceClass
        {
            get
            {
                return this.__InstanceClass;
            }
            set
            {
                this.__InstanceClass = value;
            }
        }
        [XmlIgnore]
        public string InterfaceType
        {
            get
            {
                return this.__InterfaceType;
            }
            set
            {
                this.__InterfaceType = value;
            }
        }
        [XmlIgnore]
        public string ClassPhysicalPath
        {
            get
            {
                return this.__ClassPhysicalPath;
            }
            set
            {
                this.__ClassPhysicalPath = value;
            }
        }
        [XmlIgnore]
        public string InterfacePhysicalPath
        {
            get
            {
                return this.__InterfacePhysicalPath;
            }
            set
            {
                this.__InterfacePhysicalPath = value;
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
