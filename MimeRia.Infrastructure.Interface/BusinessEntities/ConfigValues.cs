/*
 * Serves as the XML root element ConfigValues, whose ConfigValue child elements become
 * ConfigValueNew items. Every member goes through the ConfigValueCollection property, which
 * creates the list the first time it is needed. Because of that, a freshly built or deserialized
 * object with no entries still supports Count, Add, Clear and enumeration without a null check.
 */
using System;
using System.Xml.Serialization;
using System.Collections;
using System.ComponentModel;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
	[Serializable()]
	[XmlRoot(ElementName="ConfigValues", IsNullable=false)]
	public class ConfigValues
	{
		/// <summary>
		/// Since XmlElement is placed on the collection field, the items are written as sibling
		/// ConfigValue elements directly under the root, with no wrapping element.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		[XmlElement(Type=typeof(ConfigValueNew), ElementName="ConfigValue", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public ConfigValueCollection __ConfigValueCollection;



		/// <summary>
		/// DispId(-4) is the COM DISPID_NEWENUM value, so COM clients can enumerate this object as
		/// well as .NET code.
		/// </summary>
		[System.Runtime.InteropServices.DispId(-4)]
		public IEnumerator GetEnumerator()
		{
			return ConfigValueCollection.GetEnumerator();
		}

		public ConfigValueNew Add(ConfigValueNew obj)
		{
			return ConfigValueCollection.Add(obj);
		}

		[XmlIgnore]
		public ConfigValueNew this[int index]
		{
			get
			{
				return this.ConfigValueCollection[index];
			}
		}

		[XmlIgnore]
		public int Count
		{
			get
			{
				return this.ConfigValueCollection.Count;
			}
		}

		 /// <summary>
		/// Clear the collection
		/// </summary>
		public void Clear()
		{
			this.ConfigValueCollection.Clear();
		}

		/// <summary>
		/// Remove an item for a specific index
		/// </summary>
		/// <param name="index">index</param>
		/// <returns>valueNewObject</returns>
		public ConfigValueNew Remove(int index)
		{
			// An index out of range throws from the indexer before anything is removed.
			ConfigValueNew valueNewObject = this.ConfigValueCollection[index];
			// Removal is by value, not by position. ArrayList removes the first matching entry, so
			// if the same instance also appears at an earlier index, that earlier copy is removed
			// instead.
			this.ConfigValueCollection.Remove(valueNewObject);
			return valueNewObject;
		}

		/// <summary>
		/// Remove an item
		/// </summary>
		/// <param name="obj">object which is to be removed.</param>
		public void Remove(Object obj)
		{
			ConfigValueCollection.Remove(obj);
		}

		[XmlIgnore]
		public ConfigValueCollection ConfigValueCollection
		{
			get
			{
				// The list is created lazily here, so a null field, for example after
				// deserializing with no ConfigValue elements, never reaches callers.
				if(__ConfigValueCollection == null)
				{
					__ConfigValueCollection = new ConfigValueCollection();
				}

				return this.__ConfigValueCollection;
			}

			set
			{
				this.__ConfigValueCollection = value;
			}
		}
	}
}
