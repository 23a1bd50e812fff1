/*
 * Holds one configuration entry made up of a key, a value and a default value, in a shape
 * XmlSerializer can read and write. The public __Key, __Value and __DefaultValue fields are
 * written as the Key, Value and DefaultValue elements. The matching properties are marked
 * XmlIgnore, so each value appears only once in the XML.
 */
using System;
using System.Xml.Serialization;
using System.ComponentModel;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{


	[Serializable()]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName="ConfigValueNew")]
	public class ConfigValueNew
	{		
		/// <summary>
		/// EditorBrowsable Advanced hides these raw fields from the default IntelliSense view, so
		/// code uses the properties instead.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		[XmlElement(ElementName="Key", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string")]
		public string __Key;

		[XmlElement(ElementName="Value", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string")]
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public string __Value;

		[XmlElement(ElementName="DefaultValue", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string")]
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public string __DefaultValue;

		/// <summary>
		/// The properties only pass values through to the fields, with no trimming, null checks or
		/// validation.
		/// </summary>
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
		public string DefaultValue
		{
			get
			{

				return this.__DefaultValue;

			}
			set
			{

				this.__DefaultValue = value;

			}
		}
	}
}
