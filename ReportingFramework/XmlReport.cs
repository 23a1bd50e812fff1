/*
 * Defines an XML-serializable object model for a report definition. Report is the root, SubReports
 * holds report names, Parameters holds name/value Parameter entries, and ValidateParameters has no
 * members. Each type keeps its data in public double-underscore fields, and those fields carry the
 * XmlSerializer mapping. Matching properties wrap the fields and are marked XmlIgnore. The
 * collection properties create an empty object the first time they are read, so reading them never
 * returns null. The wrapper classes pass enumeration, Add, indexing, Count, Clear and Remove
 * through to an inner collection.
 */
using System.Collections;
using System.Xml.Serialization;
using System.ComponentModel; 

namespace ReportingFramework {
		
		/// <summary>
		/// Root type, written as a Report element; the first five fields become attributes of that
		/// element and the rest become child elements.
		/// </summary>
		[System.Serializable]
		[XmlType(TypeName="Report")]
	public class Report {
			/// <summary>
			/// EditorBrowsable Advanced keeps these serializer-facing fields out of ordinary member
			/// listings, so callers reach them through the same-named properties instead.
			/// </summary>
			[XmlAttribute(AttributeName="Name", DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __Name;
			[XmlAttribute(AttributeName="CssFile", DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __CssFile;
			[XmlAttribute(AttributeName="ImageFilePath", DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __ImageFilePath;
			[XmlAttribute(AttributeName="Class", DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __Class;
			[XmlAttribute(AttributeName="RptDllPath", DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __RptDllPath;
			/// <summary>
			/// Because IsNullable is false, a null string leaves this element out entirely instead
			/// of writing it with xsi:nil; CommandType and UseConfigParameter behave the same way.
			/// </summary>
			[XmlElement(ElementName="CommandString", IsNullable=false, DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __CommandString;
			[XmlElement(ElementName="CommandType", IsNullable=false, DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __CommandType;
			[XmlElement(Type=typeof(SubReports), ElementName="SubReports", IsNullable=false)]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public SubReports __SubReports;
			[XmlElement(Type=typeof(Parameters), ElementName="Parameters", IsNullable=false)]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public Parameters __Parameters;
			[XmlElement(Type=typeof(ValidateParameters), ElementName="ValidateParameters", IsNullable=false)]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public ValidateParameters __ValidateParameters;
			[XmlElement(ElementName="UseConfigParameter", IsNullable=false, DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __UseConfigParameter;
				/// <summary>
				/// XmlIgnore on every wrapper property stops XmlSerializer from writing each value
				/// a second time alongside its backing field.
				/// </summary>
				[XmlIgnore]
				public string Name{
					get{
						return __Name;
					} 

					set{
						__Name = value;
					} 
				}
				[XmlIgnore]
				public string CssFile{
					get{
						return __CssFile;
					} 

					set{
						__CssFile = value;
					} 
				}
				[XmlIgnore]
				public string ImageFilePath{
					get{
						return __ImageFilePath;
					} 

					set{
						__ImageFilePath = value;
					} 
				}
				[XmlIgnore]
				public string Class{
					get{
						return __Class;
					} 

					set{
						__Class = value;
					} 
				}
				[XmlIgnore]
				public string RptDllPath{
					get{
						return __RptDllPath;
					} 

					set{
						__RptDllPath = value;
					} 
				}
				[XmlIgnore]
				public string CommandString{
					get{
						return __CommandString;
					} 

					set{
						__CommandString = value;
					} 
				}
				[XmlIgnore]
				public string CommandType{
					get{
						return __CommandType;
					} 

					set{
						__CommandType = value;
					} 
				}
				[XmlIgnore]
				public SubReports SubReports{
					get{
						// A document without a SubReports element still yields an empty wrapper
						// here. Reading this property before serializing makes the field non-null,
						// so an empty SubReports element is then written.
						if(__SubReports == null)
							__SubReports = new SubReports();
						return __SubReports;
					} 

					set{
						__SubReports = value;
					} 
				}
				[XmlIgnore]
				public Parameters Parameters{
					get{
						// Same lazy creation as SubReports, so Parameters.Contains can be called
						// on a report loaded without a Parameters element.
						if(__Parameters == null)
							__Parameters = new Parameters();
						return __Parameters;
					} 

					set{
						__Parameters = value;
					} 
				}
				[XmlIgnore]
				public ValidateParameters ValidateParameters{
					get{
						if(__ValidateParameters == null)
							__ValidateParameters = new ValidateParameters();
						return __ValidateParameters;
					} 

					set{
						__ValidateParameters = value;
					} 
				}
				[XmlIgnore]
				public string UseConfigParameter{
					get{
						return __UseConfigParameter;
					} 

					set{
						__UseConfigParameter = value;
					} 
				}
	}
		
		/// <summary>
		/// XmlElement on the collection field flattens it, so names appear as repeated children,
		/// for example two names give
		/// &lt;SubReports&gt;&lt;ReportName&gt;A&lt;/ReportName&gt;&lt;ReportName&gt;B&lt;/ReportName&gt;&lt;/SubReports&gt;
		/// with no extra wrapper element.
		/// </summary>
		[System.Serializable]
		[XmlType(TypeName="SubReports")]
	public class SubReports {
			[XmlElement(Type=typeof(string), ElementName="ReportName", IsNullable=false, DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public ReportNameCollection __ReportNameCollection;
			/// <summary>
			/// DispId -4 is the COM new-enumerator id, which lets COM clients iterate this wrapper
			/// with for-each.
			/// </summary>
			[System.Runtime.InteropServices.DispId(-4)]
			public IEnumerator GetEnumerator(){
				return ReportNameCollection.GetEnumerator();
			}
			public string Add(string obj){
				return ReportNameCollection.Add(obj);
			}
				[XmlIgnore]
				public string this[int index]{
					get{
						return ReportNameCollection[index];
					}
				}
				[XmlIgnore]
				public int Count{
					get{
						return ReportNameCollection.Count;
					}
				}
			public void Clear(){
				this.ReportNameCollection.Clear();
			}
			/// <summary>
			/// Returns the removed name; the item is fetched by position first, then passed to the
			/// collection's value-based Remove.
			/// </summary>
			public string Remove(int index) {
				string item = this.ReportNameCollection[index];
				this.ReportNameCollection.Remove(item);
				return item;
			}
			public void Remove(object obj) {
				this.ReportNameCollection.Remove(obj);
			}
				[XmlIgnore]
				public ReportNameCollection ReportNameCollection{
					get{
						// Lazy creation means Add, Count and GetEnumerator all work on a freshly
						// constructed or freshly deserialized SubReports.
						if(__ReportNameCollection == null)
							__ReportNameCollection = new ReportNameCollection();
						return __ReportNameCollection;
					} 

					set{
						__ReportNameCollection = value;
					} 
				}
	}
		
		[System.Serializable]
		[XmlType(TypeName="Parameters")]
	public class Parameters {
			/// <summary>
			/// Each Parameter is written directly inside Parameters as its own Parameter element.
			/// </summary>
			[XmlElement(Type=typeof(Parameter), ElementName="Parameter", IsNullable=false)]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public ParameterCollection __ParameterCollection;
			[System.Runtime.InteropServices.DispId(-4)]
			public IEnumerator GetEnumerator(){
				return ParameterCollection.GetEnumerator();
			}
			public Parameter Add(Parameter obj){
				return ParameterCollection.Add(obj);
			}
				[XmlIgnore]
				public Parameter this[int index]{
					get{
						return ParameterCollection[index];
					}
				}
				[XmlIgnore]
				public int Count{
					get{
						return ParameterCollection.Count;
					}
				}
			/// <summary>
			/// Linear scan using case-sensitive string equality on name, stopping at the first
			/// match. An empty collection returns false. A null argument matches a Parameter whose
			/// name is null.
			/// </summary>
			public bool Contains(string parameterName) {
				bool found = false;
				foreach(Parameter item in this.ParameterCollection) {
					if(item.name == parameterName) {
						found = true;
						break;
					}
				}
				return found;
			}
			public void Clear(){
				this.ParameterCollection.Clear();
			}
			public Parameter Remove(int index) {
				Parameter item = this.ParameterCollection[index];
				this.ParameterCollection.Remove(item);
				return item;
			}
			public void Remove(object obj) {
				this.ParameterCollection.Remove(obj);
			}
				[XmlIgnore]
				public ParameterCollection ParameterCollection{
					get{
						if(__ParameterCollection == null)
							__ParameterCollection = new ParameterCollection();
						return __ParameterCollection;
					} 

					set{
						__ParameterCollection = value;
					} 
				}
	}
		
		/// <summary>
		/// Serialized as a single element with both values as attributes, for example &lt;Parameter
		/// name="Year" value="2020"/&gt;.
		/// </summary>
		[System.Serializable]
		[XmlType(TypeName="Parameter")]
	public class Parameter {
			[XmlAttribute(AttributeName="name", DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __name;
			[XmlAttribute(AttributeName="value", DataType="string")]
			[EditorBrowsable(EditorBrowsableState.Advanced)]
			public string __value;
				[XmlIgnore]
				public string name{
					get{
						return __name;
					} 

					set{
						__name = value;
					} 
				}
				/// <summary>
				/// Inside the setter, value means the incoming setter argument rather than this
				/// property, so the assignment stores the new value in the field.
				/// </summary>
				[XmlIgnore]
				public string value{
					get{
						return __value;
					} 

					set{
						__value = value;
					} 
				}
	}
		
		/// <summary>
		/// Having no members, this serializes as an empty ValidateParameters element whenever the
		/// Report field holding it is non-null.
		/// </summary>
		[System.Serializable]
		[XmlType(TypeName="ValidateParameters")]
	public class ValidateParameters {
	}
	
	/// <summary>
	/// SchemaVersion is a const, so its value is compiled into any assembly that references it
	/// rather than read at run time.
	/// </summary>
	public struct Declarations {
		public const string SchemaVersion = "";
	}
}
