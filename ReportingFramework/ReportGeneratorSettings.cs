/*
 * The root of the configuration XML, holding one GlobalSettings element and one Reports element.
 * The serializer works on the public fields and ignores the properties. The property getters
 * create an empty object when a field is null. So when the file has no Reports element, code
 * reading through the properties, such as Utility, gets an empty list instead of null.
 */
using System;
using System.ComponentModel;
using System.Xml;
using System.Xml.Serialization;

namespace ReportingFramework
{
	[global::System.Serializable()]
	[global::System.Xml.Serialization.XmlRootAttribute(ElementName="ReportGeneratorSettings",IsNullable=false)]
	public class ReportGeneratorSettings
	{
		[global::System.Xml.Serialization.XmlElementAttribute(Type=typeof(GlobalSettings),ElementName="GlobalSettings",IsNullable=false)]
		[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public  ReportingFramework.GlobalSettings __GlobalSettings;
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public ReportingFramework.GlobalSettings GlobalSettings{
			get{
				if(__GlobalSettings==null)
					__GlobalSettings=new ReportingFramework.GlobalSettings();
				return this.__GlobalSettings;
			}
			set{
				this.__GlobalSettings=value;
			}
		}
		[global::System.Xml.Serialization.XmlElementAttribute(Type=typeof(Reports),ElementName="Reports",IsNullable=false)]
		[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public  ReportingFramework.Reports __Reports;
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public ReportingFramework.Reports Reports{
			get{
				if(__Reports==null)
					__Reports=new ReportingFramework.Reports();
				return this.__Reports;
			}
			set{
				this.__Reports=value;
			}
		}
	}
}
