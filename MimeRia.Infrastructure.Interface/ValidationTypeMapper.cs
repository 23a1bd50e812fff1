/*
 * Wraps a ValidationTypeCollection so a list of ValidationType entries serializes as repeated
 * <ValidationType> children of a <ValidationTypeMapper> element. Enumeration, indexing, counting,
 * adding, clearing and removal all forward to the ValidationTypeCollection property. That property
 * supplies an empty collection on first read, so none of these members sees a null list.
 */
using System.Collections;
using System.ComponentModel;
using System;
using System.Runtime.InteropServices;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface {
    [Serializable]
    [XmlType(TypeName="ValidationTypeMapper")]
    public class ValidationTypeMapper 
    {
        /// <summary>
        /// DispId(-4) marks this as the COM enumerator, so COM clients can iterate the types with
        /// For Each.
        /// </summary>
        [ DispId(-4)]
        public IEnumerator GetEnumerator()
        {
            return this.ValidationTypeCollection.GetEnumerator();
        }
        public ValidationType Add( ValidationType obj)
        {
            return this.ValidationTypeCollection.Add( obj);
        }

        [ XmlIgnore()]
        public ValidationType this[int index]
        {
            get
            {
                return this.ValidationTypeCollection[index];
            }
        }

        [ XmlIgnore()]
        public int Count
        {
            get
            {
                return this.ValidationTypeCollection.Count;
            }
        }

        public void Clear()
        {
            this.ValidationTypeCollection.Clear();
        }

        /// <summary>
        /// Fetches the item first, because it is returned after being taken out of the list.
        /// </summary>
        public ValidationType Remove( int index)
        {
            ValidationType obj = this.ValidationTypeCollection[index];
            this.ValidationTypeCollection.Remove( obj);
            return obj;
        }
        /// <summary>
        /// Calls Remove through the ArrayList type, so any object may be passed. An argument typed
        /// as int picks the index overload above instead.
        /// </summary>
        public void Remove( object obj)
        {
            ((ArrayList) this.ValidationTypeCollection).Remove( obj);
        }
        /// <summary>
        /// The backing field stays null until this getter runs; assigning a new collection replaces
        /// the whole list.
        /// </summary>
        [ XmlIgnore()]
        public ValidationTypeCollection ValidationTypeCollection
        {
            get
            {
                if ((this.__ValidationTypeCollection == null))
                {
                    this.__ValidationTypeCollection = new ValidationTypeCollection();
                }
                return this.__ValidationTypeCollection;
            }
            set
            {
                this.__ValidationTypeCollection = value;
            }
        }

  /// <summary>
  /// Serialized as one &lt;ValidationType&gt; element per item, directly inside the mapper.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Advanced)]
  [XmlElement(Type=typeof(ValidationType) ,ElementName = "ValidationType", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified)]
  public ValidationTypeCollection __ValidationTypeCollection;
    }

}
