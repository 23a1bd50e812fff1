using System;
using System.Collections;
using System.ComponentModel;
using System.Xml.Serialization;

namespace ReportingFramework
{
	/// <summary>
	/// Typed Report wrapper over ArrayList; items added through base methods are not type-checked.
	/// </summary>
	[global::System.Serializable()]
	[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
	public class ReportCollection:System.Collections.ArrayList
	{
		///<summary>
		///Adds an object to the end of the ReportCollection .
		///</summary>
		///<param name="obj">obj.</param>
		public  Report Add(Report obj)
		{
			base.Add ((object)obj);
			return obj;
		}
		///<summary>
		///Adds an object to the end of the ReportCollection .
		///</summary>
		public  Report Add ()
		{
			// Appends a new default Report and returns it for filling in.
			return this.Add( new Report());
		}
		///<summary>
		///Inserts an object to the ReportCollection at the specified position.
		///</summary>
		///<param name="index">index.</param>
		///<param name="obj">obj.</param>
		public  void Insert( int index, Report obj)
		{
			base.Insert(index,(object)obj);
		}
		///<summary>
		///Removes a specific object from the ReportCollection .
		///</summary>
		///<param name="obj">obj.</param>
		public  void Remove( Report obj)
		{
			base.Remove((object)obj);
		}
		/// <summary>
		/// Casting on read throws for any item that is not a Report.
		/// </summary>
		public new Report this[int index]{
			get{
				return (Report)base[index];
			}
			set{
				base[index]=value;
			}
		}
	}
}
