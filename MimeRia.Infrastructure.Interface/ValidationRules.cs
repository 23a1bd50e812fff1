/*
 * Groups validation rules for XML: repeated <Validation> children plus one <ValidationTypeMapper>
 * child under a <ValidationRules> element. Both are exposed through properties that create an
 * empty instance on first read, so callers can add rules or types without null checks. The public
 * fields carry the actual XML mapping.
 */
using System.ComponentModel;
using System;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface {
    [Serializable]
    [XmlType(TypeName="ValidationRules")]
    public class ValidationRules 
    {
        [ XmlIgnore()]
        public ValidationCollection ValidationCollection
        {
            get
            {
                if ((this.__ValidationCollection == null))
                {
                    this.__ValidationCollection = new ValidationCollection();
                }
                return this.__ValidationCollection;
            }
            set
            {
                this.__ValidationCollection = value;
            }
        }

        /// <summary>
        /// Reading this property creates the mapper if it is absent. After any read, an empty
        /// &lt;ValidationTypeMapper&gt; element is written; a mapper that was never touched stays
        /// null and is left out.
        /// </summary>
        [ XmlIgnore()]
        public ValidationTypeMapper ValidationTypeMapper
        {
            get
            {
                if ((this.__ValidationTypeMapper == null))
                {
                    this.__ValidationTypeMapper = new ValidationTypeMapper();
                }
                return this.__ValidationTypeMapper;
            }
            set
            {
                this.__ValidationTypeMapper = value;
            }
        }
        /// <summary>
        /// Each item becomes its own &lt;Validation&gt; child with no wrapper element, and an empty
        /// or null collection writes nothing.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Type=typeof(Validation) ,ElementName = "Validation", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified)]
        public ValidationCollection __ValidationCollection;
        [XmlElement(Type=typeof(ValidationTypeMapper) ,ElementName = "ValidationTypeMapper", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified)]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public ValidationTypeMapper __ValidationTypeMapper;
    }
}
