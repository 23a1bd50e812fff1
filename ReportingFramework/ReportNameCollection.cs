using System;
using System.Collections;
using System.ComponentModel;
using System.Xml.Serialization;

namespace ReportingFramework
{
	/// <summary>
	/// Typed string wrapper over ArrayList; the base methods still accept other object types.
	/// </summary>
	[global::System.Serializable()]
	[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
	public class ReportNameCollection:System.Collections.ArrayList
	{
		///<summary>
		///Adds an object to the end of the ReportNameCollection .
		///</summary>
		///<param name="obj">obj.</param>
		public  string Add(string obj)
		{
			base.Add ((object)obj);
			return obj;
		}
		///<summary>
		///Inserts an object to the ReportNameCollection at the specified position.
		///</summary>
		///<param name="index">index.</param>
		///<param name="obj">obj.</param>
		public  void Insert( int index, string obj)
		{
			base.Insert(index,(object)obj);
		}
		///<summary>
		///Removes a specific object from the ReportNameCollection .
		///</summary>
		///<param name="obj">obj.</param>
		public  void Remove( string obj)
		{
			base.Remove((object)obj);
		}
		/// <summary>
		/// Reading throws InvalidCastException if a non-string item was stored through the base
		/// ArrayList.
		/// </summary>
		public new string this[int index]{
			get{
				return (string)base[index];
			}
			set{
				base[index]=value;
			}
		}
	}
}
