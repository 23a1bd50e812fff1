/*
 * Wraps the list of report entries under the Reports element. The field maps an ArrayList to the
 * element name Report, so each entry appears as a repeated Report element directly inside Reports,
 * with no extra wrapper. Every member goes through the ReportCollection property, which creates
 * the list on first use, so an empty element still enumerates.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;

namespace ReportingFramework
{
	[global::System.Serializable()]
	[global::System.Xml.Serialization.XmlTypeAttribute(TypeName="Reports")]
	public class Reports
	{
		[global::System.Xml.Serialization.XmlElementAttribute(Type=typeof(Report),ElementName="Report",IsNullable=false)]
		[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public  ReportCollection __ReportCollection;
		/// <summary>
		/// DispId -4 marks this as the standard enumerator for COM clients.
		/// </summary>
		[DispId(-4)]
		public IEnumerator GetEnumerator(){
			return this.ReportCollection.GetEnumerator();
		}
		public Report Add (Report obj) {
			return (Report)this.ReportCollection.Add(obj);
		}
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public Report this[int index]{
			get{
				return (Report)this.ReportCollection[index];
			}
		}
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public int Count {
			get{
				return this.ReportCollection.Count;
			}
		}
		public void Clear(){
			this.ReportCollection.Clear();
		}
		/// <summary>
		/// Fetches the entry, then removes it by value, which removes the first equal entry in the
		/// list.
		/// </summary>
		public Report Remove(int index){
			Report obj=(Report)this.ReportCollection[index];
			this.ReportCollection.Remove(obj);
			return obj;
		}
		public void Remove(object obj ){
			this.ReportCollection.Remove(obj);
		}
		[global::System.Xml.Serialization.XmlIgnoreAttribute]
		public ReportingFramework.ReportCollection ReportCollection{
			get{
				if(__ReportCollection==null)
					__ReportCollection=new ReportingFramework.ReportCollection();
				return this.__ReportCollection;
			}
			set{
				this.__ReportCollection=value;
			}
		}
	}
}
