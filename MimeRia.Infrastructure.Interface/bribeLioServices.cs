/*
 * Wraps a ServiceCollection so the configured services serialize as repeated <Service> children of
 * a <bribeLioServices> element. All list members forward to the ServiceCollection property, which
 * creates an empty collection on first read. Until then the backing field is null, and the
 * serializer writes no Service elements.
 */
using System.Collections;
using System.ComponentModel;
using System;
using System.Runtime.InteropServices;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface {
    [Serializable()]
    [XmlType(TypeName="bribeLioServices")]
    public class bribeLioServices 
    {
        /// <summary>
        /// DispId(-4) is the COM enumerator id, so COM clients can loop over the services with For
        /// Each.
        /// </summary>
        [ DispId(-4)]
        public IEnumerator GetEnumerator()
        {
            return this.ServiceCollection.GetEnumerator();
        }

        public Service Add( Service obj)
        {
            return this.ServiceCollection.Add( obj);
        }

        [ XmlIgnore()]
        public Service this[int index]
        {
            get
            {
                return this.ServiceCollection[index];
            }
        }

        [ XmlIgnore()]
        public int Count
        {
            get
            {
                return this.ServiceCollection.Count;
            }
        }

        public void Clear()
        {
            this.ServiceCollection.Clear();
        }

        /// <summary>
        /// The index must refer to an existing entry. The item is read first so it can be returned
        /// after it is removed.
        /// </summary>
        public Service Remove( int index)
        {
            Service obj = this.ServiceCollection[index];
            this.ServiceCollection.Remove( obj);
            return obj;
        }
        public void Remove( object obj)
        {
            ((ArrayList) this.ServiceCollection).Remove( obj);
        }
        /// <summary>
        /// Replacing the collection through the setter swaps the whole list, so later calls on this
        /// wrapper act on the new instance.
        /// </summary>
        [ XmlIgnore()]
        public ServiceCollection ServiceCollection
        {
            get
            {
                if ((this.__ServiceCollection == null))
                {
                    this.__ServiceCollection = new ServiceCollection();
                }
                return this.__ServiceCollection;
            }
            set
            {
                this.__ServiceCollection = value;
            }
        }

  /// <summary>
  /// Each service becomes its own &lt;Service&gt; element directly under the root, with no wrapper
  /// element for the list.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Advanced)]
  [XmlElement(Type=typeof(Service) ,ElementName = "Service", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified)]
  public ServiceCollection __ServiceCollection;
  
    }
}
