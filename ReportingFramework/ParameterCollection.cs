using System;
using System.Collections;
using System.ComponentModel;
using System.Xml.Serialization;

namespace ReportingFramework
{
	/// <summary>
	/// Typed wrapper over ArrayList; the base untyped methods still accept any object, which the
	/// typed indexer would then fail to cast.
	/// </summary>
	[global::System.Serializable()]
	[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
	public class ParameterCollection:System.Collections.ArrayList
	{
		///<summary>
		///Adds an object to the end of the ParameterCollection .
		///</summary>
		///<param name="obj">obj.</param>
		public  Parameter Add(Parameter obj)
		{
			base.Add ((object)obj);
			return obj;
		}
		///<summary>
		///Adds an object to the end of the ParameterCollection .
		///</summary>
		public  Parameter Add ()
		{
			// Creates, appends and returns a new default Parameter.
			return this.Add( new Parameter());
		}
		///<summary>
		///Inserts an object to the ParameterCollection at the specified position.
		///</summary>
		///<param name="index">index.</param>
		///<param name="obj">obj.</param>
		public  void Insert( int index, Parameter obj)
		{
			base.Insert(index,(object)obj);
		}
		///<summary>
		///Removes a specific object from the ParameterCollection .
		///</summary>
		///<param name="obj">obj.</param>
		public  void Remove( Parameter obj)
		{
			base.Remove((object)obj);
		}
		/// <summary>
		/// Casts on read, so a non-Parameter added through the base methods throws here.
		/// </summary>
		public new Parameter this[int index]{
			get{
				return (Parameter)base[index];
			}
			set{
				base[index]=value;
			}
		}
	}
}
