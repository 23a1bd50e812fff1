/*
 * Holds the global part of the report configuration in the shape the XML serializer reads. Each
 * setting lives in a public double-underscore field that carries the XmlElement mapping. The
 * matching property is marked XmlIgnore, so each value is read and written once, under its element
 * name. Every value is kept as a string and converted only where it is used, so a malformed value
 * fails then and not at load time. ReportGenerator reads these values through
 * Utility.GetGobalSettings, which loads them once and keeps them.
 */
using System;
using System.ComponentModel;
using System.Xml;
using System.Xml.Serialization;

namespace ReportingFramework
{
	[global::System.Serializable()]
	[global::System.Xml.Serialization.XmlTypeAttribute(TypeName="GlobalSettings")]
	public class GlobalSettings
	{
		/// <summary>
		/// Used when a report's own settings give no DLL path; a value without a backslash is
		/// resolved against the application's startup folder.
		/// </summary>
		[global::System.Xml.Serialization.XmlElementAttribute(ElementName="ReportDllPath",IsNullable=false,DataType="string")]
		[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public  string __ReportDllPath;
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public string ReportDllPath{
			get{
				return this.__ReportDllPath;
			}
			set{
				this.__ReportDllPath=value;
			}
		}
		/// <summary>
		/// ReportGenerator applies this as the SQL command timeout in seconds: empty means 100, and
		/// non-numeric text makes command creation fail.
		/// </summary>
		[global::System.Xml.Serialization.XmlElementAttribute(ElementName="ConnectionTimeOut",IsNullable=false,DataType="string")]
		[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public  string __ConnectionTimeOut;
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public string ConnectionTimeOut{
			get{
				return this.__ConnectionTimeOut;
			}
			set{
				this.__ConnectionTimeOut=value;
			}
		}
		[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		[global::System.Xml.Serialization.XmlElementAttribute(ElementName="ConnectionString",IsNullable=false,DataType="string")]
		public  string __ConnectionString;
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public string ConnectionString{
			get{
				return this.__ConnectionString;
			}
			set{
				this.__ConnectionString=value;
			}
		}
		[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		[global::System.Xml.Serialization.XmlElementAttribute(ElementName="CssFilePath",IsNullable=false,DataType="string")]
		public  string __CssFilePath;
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public string CssFilePath{
			get{
				return this.__CssFilePath;
			}
			set{
				this.__CssFilePath=value;
			}
		}
		/// <summary>
		/// Validation runs only when this is exactly "true"; any other text, including "True",
		/// turns it off.
		/// </summary>
		[global::System.Xml.Serialization.XmlElementAttribute(ElementName="ValidateParameters",IsNullable=false,DataType="string")]
		[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public  string __ValidateParameters;
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public string ValidateParameters{
			get{
				return this.__ValidateParameters;
			}
			set{
				this.__ValidateParameters=value;
			}
		}
	}
}
