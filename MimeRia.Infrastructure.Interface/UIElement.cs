/*
 * Describes a UI element that is read from and written to XML as a <UIElement> element whose
 * values are all attributes. Most fields are strings, including flag-like ones such as AlwaysShow,
 * Visible, Enabled and Register, so their text is kept as written and any meaning is left to the
 * code that reads them. Only AddSeperator and IsDropDown are booleans. AddSeperator has a
 * companion Specified field that decides whether its attribute is emitted, and its property setter
 * keeps the two in step. The remaining properties just forward to their fields and are hidden from
 * the serializer.
 */
using System.ComponentModel;
using System;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface
{
    [Serializable]
    [XmlType(TypeName = "UIElement")]
    public class UIElement
    {
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("Name", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __Name;
        /// <summary>
        /// Kept as a string, so any text round-trips unchanged, and a null value simply omits the
        /// AlwaysShow attribute.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("AlwaysShow", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __AlwaysShow;
        [XmlAttribute("UIElementType", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __UIElementType;
        [XmlAttribute("Site", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __Site;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("Text", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __Text;
        [XmlAttribute("TooltipText", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __TooltipText;
        /// <summary>
        /// A string rather than a bool, so values other than true or false survive a round trip and
        /// no conversion happens here.
        /// </summary>
        [XmlAttribute("Visible", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __Visible;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("Register", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __Register;
        [XmlAttribute("Key", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __Key;
        [XmlAttribute("ModuleName", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __ModuleName;
        [XmlAttribute("CommandName", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __CommandName;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("ImagePath", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __ImagePath;
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlAttribute("ImageName", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        public string __ImageName;
        /// <summary>
        /// DataType boolean makes the serializer write xs:boolean text. On read it accepts true,
        /// false, 1 or 0, and any other text makes deserialization fail.
        /// </summary>
        [XmlAttribute("AddSeperator", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "boolean")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __AddSeperator;
        /// <summary>
        /// Follows the serializer's Specified naming pattern for __AddSeperator. While this flag is
        /// false, the AddSeperator attribute is left out; on read, it is set to true when the
        /// attribute is present. XmlIgnore keeps the flag itself out of the XML.
        /// </summary>
        [XmlIgnore]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __AddSeperatorSpecified;
        [XmlAttribute("Enabled", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "string")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public string __Enabled;
        /// <summary>
        /// Has no Specified companion, so IsDropDown is always written, as false when it was never
        /// set, and an absent attribute reads back as false.
        /// </summary>
        [XmlAttribute("IsDropDown", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "boolean")]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __IsDropDown;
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
        public string AlwaysShow
        {
            get
            {
                return this.__AlwaysShow;
            }
            set
            {
                this.__AlwaysShow = value;
            }
        }
        [XmlIgnore]
        public string UIElementType
        {
            get
            {
                return this.__UIElementType;
            }
            set
            {
                this.__UIElementType = value;
            }
        }
        [XmlIgnore]
        public string Site
        {
            get
            {
                return this.__Site;
            }
            set
            {
                this.__Site = value;
            }
        }
        [XmlIgnore]
        public string Text
        {
            get
            {
                return this.__Text;
            }
            set
            {
                this.__Text = value;
            }
        }
        [XmlIgnore]
        public string TooltipText
        {
            get
            {
                return this.__TooltipText;
            }
            set
            {
                this.__TooltipText = value;
            }
        }
        [XmlIgnore]
        public string Visible
        {
            get
            {
                return this.__Visible;
            }
            set
            {
                this.__Visible = value;
            }
        }
        [XmlIgnore]
        public string Register
        {
            get
            {
                return this.__Register;
            }
            set
            {
                this.__Register = value;
            }
        }
        [XmlIgnore]
        public string Key
        {
            get
            {
                return this.__Key;
            }
            set
            {
                this.__Key = value;
            }
        }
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
        public string CommandName
        {
            get
            {
                return this.__CommandName;
            }
            set
            {
                this.__CommandName = value;
            }
        }
        [XmlIgnore]
        public string ImagePath
        {
            get
            {
                return this.__ImagePath;
            }
            set
            {
                this.__ImagePath = value;
            }
        }
        [XmlIgnore]
        public string ImageName
        {
            get
            {
                return this.__ImageName;
            }
            set
            {
                this.__ImageName = value;
            }
        }
        /// <summary>
        /// Setting this property, even to false, also marks the value as specified. Writing the
        /// field directly skips that step, so the attribute stays out of the XML unless the flag is
        /// set separately.
        /// </summary>
        [XmlIgnore]
        public bool AddSeperator
        {
            get
            {
                return this.__AddSeperator;
            }
            set
            {
                this.__AddSeperator = value;
                // Example: assigning false yields AddSeperator="false" in the output, while never
                // assigning the property yields no attribute at all.
                this.__AddSeperatorSpecified = true;
            }
        }
        [XmlIgnore]
        public string Enabled
        {
            get
            {
                return this.__Enabled;
            }
            set
            {
                this.__Enabled = value;
            }
        }
        /// <summary>
        /// Unlike AddSeperator, this setter touches only the field, because there is no Specified
        /// flag to keep in step.
        /// </summary>
        [XmlIgnore]
        public bool IsDropDown
        {
            get
            {
                return this.__IsDropDown;
            }
            set
            {
                this.__IsDropDown = value;
            }
        }
    }
}
