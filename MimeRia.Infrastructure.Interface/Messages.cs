/*
 * Wraps a MessageCollection so a list of Message entries can be serialized as repeated <Message>
 * elements inside a <Messages> element. Every list operation forwards to the MessageCollection
 * property, which creates an empty collection the first time it is read. Because of that, Add,
 * Count, Clear and enumeration work on a fresh instance without any setup.
 */
using System.Collections;
using System.ComponentModel;
using System;
using System.Runtime.InteropServices;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.Interface {
    [Serializable]
    [XmlType(TypeName="Messages")]
    public class Messages 
    {
        /// <summary>
        /// DispId(-4) is the COM dispatch id for the enumerator, so COM clients can walk the
        /// messages with For Each.
        /// </summary>
        [ DispId(-4)]
        public IEnumerator GetEnumerator()
        {
            return this.MessageCollection.GetEnumerator();
        }
        public Message Add( Message obj)
        {
            return this.MessageCollection.Add( obj);
        }

        [ XmlIgnore()]
        public Message this[int index]
        {
            get
            {
                return this.MessageCollection[index];
            }
        }

        [ XmlIgnore()]
        public int Count
        {
            get
            {
                return this.MessageCollection.Count;
            }
        }

        public void Clear()
        {
            this.MessageCollection.Clear();
        }

        /// <summary>
        /// Reads the entry before removing it, so the removed object can still be returned.
        /// </summary>
        public Message Remove( int index)
        {
            Message obj = this.MessageCollection[index];
            this.MessageCollection.Remove( obj);
            return obj;
        }
        public void Remove( object obj)
        {
            ((ArrayList) this.MessageCollection).Remove( obj);
        }
        /// <summary>
        /// Lazy: the backing field stays null until the first read. Assigning null here makes the
        /// next read start a new empty collection.
        /// </summary>
        [ XmlIgnore()]
        public MessageCollection MessageCollection
        {
            get
            {
                if ((this.__MessageCollection == null))
                {
                    this.__MessageCollection = new MessageCollection();
                }
                return this.__MessageCollection;
            }
            set
            {
                this.__MessageCollection = value;
            }
        }

  /// <summary>
  /// Type and ElementName put each entry in its own &lt;Message&gt; child directly under
  /// &lt;Messages&gt;, with no wrapper element for the list.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Advanced)]
  [XmlElement(Type=typeof(Message) ,ElementName = "Message", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified)]
  public MessageCollection __MessageCollection;
  
  
    }
}
