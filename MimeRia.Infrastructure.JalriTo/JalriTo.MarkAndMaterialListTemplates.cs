using System;
using System.Data;
using System.Data.SqlTypes;
using System.Reflection;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo{

	/// <summary>
	/// Abstract base for one record: it keeps a DataRow and exposes its columns through typed
	/// properties and two indexers, and its getters still work after the row is deleted.
	/// </summary>
	public abstract class MarkOperationSeqOrmTemplate : Business{

		/// <summary>
		/// The row handed in here is the only storage. Every indexer and property reads and writes
		/// it directly, so changes show up in the owning DataSet at once.
		/// </summary>
		internal MarkOperationSeqOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext){
			row=ROW;
		}
		/// <summary>
		/// Column access by position that turns DBNull into null on read and null back into DBNull
		/// on write, so callers never handle DBNull.Value.
		/// </summary>
		public object this[int index]{
			get{
				// IsNull covers both DBNull and a missing value for the current version, so a null
				// column yields a plain C# null instead of the DBNull object.
				if(row.IsNull(index)){
					return null;
				}
				else{
					return row[index];
				}
			}
			set{
				// A DataRow cannot hold a CLR null for most column types, so null is stored as
				// DBNull.Value.
				if(value==null){
				row[index]=System.DBNull.Value;
				}
				else{
				row[index]=value;
				}
			}
		}
		/// <summary>
		/// Access by member name through reflection. A public property is tried first; if there is
		/// none, a parameterless method named "Get" plus the name is used; if neither exists the
		/// getter returns null.
		/// </summary>
		public object this[string property]{
			get{
				PropertyInfo piProperty=this.GetType().GetProperty(property);
				if(piProperty!=null && piProperty.CanRead){
					return piProperty.GetValue(this,null);
				}
				else{
					// An empty Type array limits the match to an overload that takes no arguments.
					MethodInfo miMethod=this.GetType().GetMethod("Get"+property,new Type[0]);
					if(miMethod!=null){
						return miMethod.Invoke(this,null);
					}
					else return null;
				}
			}
			set{
				PropertyInfo piProperty=this.GetType().GetProperty(property);
				if(piProperty!=null && piProperty.CanWrite){
					piProperty.SetValue(this,value,null);
				}
				else{
					// The Set method must take exactly the runtime type of the value. For example,
					// an Int32 value finds SetX(Int32) but not SetX(SqlInt32). If no match is
					// found the assignment is silently ignored.
					MethodInfo miMethod=this.GetType().GetMethod("Set"+property,new Type[]{value.GetType()});
					if(miMethod!=null){
						miMethod.Invoke(this,new object[]{value});
					}
				}
			}
		}
		/// <summary>
		/// Lets callers choose between current and original values. Every getter below uses this
		/// same test on its own.
		/// </summary>
		public virtual bool IsDeleted(){
return (row.RowState==DataRowState.Deleted);
		}


		/// <summary>
		/// Read-only key column. The direct int cast needs the column to be non-null; a DBNull
		/// value would throw InvalidCastException.
		/// </summary>
		public virtual int sequence{
			get{
			// Reading the current version of a deleted row throws DeletedRowInaccessibleException,
			// so deleted rows are read from their Original version.
			if(row.RowState!=DataRowState.Deleted){
			return (int)row["sequence"];
}
else{
return(int)row["sequence",DataRowVersion.Original];
}
			}}

		/// <summary>
		/// String column that maps DBNull to null. On a deleted row the null test must name the
		/// Original version too, because the plain IsNull(name) overload checks the current
		/// version.
		/// </summary>
		public virtual string DummyName{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("DummyName")){
			return (string)row["DummyName"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["DummyName"],DataRowVersion.Original)){
return (string)row["DummyName",DataRowVersion.Original];
}
else return null;
}
			}
			// Writes go to the current version and are not guarded by row state, so setting this
			// on a deleted row throws.
			set{
				row["DummyName"]=value;
			}
		}
	}
}
namespace MimeRia.Infrastructure.JalriTo{

	/// <summary>
	/// Abstract wrapper over one row. It has the same indexers and deleted-row handling as the
	/// class above, plus an integer key, a text column and a nullable sort order.
	/// </summary>
	public abstract class MarkTypeOrmTemplate : Business{

		internal MarkTypeOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext){
			row=ROW;
		}
		public object this[int index]{
			get{
				if(row.IsNull(index)){
					return null;
				}
				else{
					return row[index];
				}
			}
			set{
				if(value==null){
				row[index]=System.DBNull.Value;
				}
				else{
				row[index]=value;
				}
			}
		}
		/// <summary>
		/// Same reflection lookup as the other templates. Because GetType() returns the concrete
		/// subclass, properties and Get/Set methods declared in derived classes are found too.
		/// </summary>
		public object this[string property]{
			get{
				PropertyInfo piProperty=this.GetType().GetProperty(property);
				if(piProperty!=null && piProperty.CanRead){
					return piProperty.GetValue(this,null);
				}
				else{
					MethodInfo miMethod=this.GetType().GetMethod("Get"+property,new Type[0]);
					if(miMethod!=null){
						return miMethod.Invoke(this,null);
					}
					else return null;
				}
			}
			set{
				PropertyInfo piProperty=this.GetType().GetProperty(property);
				if(piProperty!=null && piProperty.CanWrite){
					piProperty.SetValue(this,value,null);
				}
				else{
					MethodInfo miMethod=this.GetType().GetMethod("Set"+property,new Type[]{value.GetType()});
					if(miMethod!=null){
						miMethod.Invoke(this,new object[]{value});
					}
				}
			}
		}
		public virtual bool IsDeleted(){
return (row.RowState==DataRowState.Deleted);
		}


		/// <summary>
		/// Read-only integer key. The cast expects a non-null column; deleted rows are read from
		/// the Original version.
		/// </summary>
		public virtual int MarkTypeID{
			get{
			if(row.RowState!=DataRowState.Deleted){
			return (int)row["MarkTypeID"];
}
else{
return(int)row["MarkTypeID",DataRowVersion.Original];
}
			}}

		/// <summary>
		/// The property name differs from the column name: it reads and writes the "MarkType"
		/// column. This matters for the string indexer, which needs "PropertyMarkType" to reach it.
		/// </summary>
		public virtual string PropertyMarkType{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("MarkType")){
			return (string)row["MarkType"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["MarkType"],DataRowVersion.Original)){
return (string)row["MarkType",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["MarkType"]=value;
			}
		}

		/// <summary>
		/// Nullable integer exposed as SqlInt32. A stored 5 returns SqlInt32(5), and DBNull returns
		/// SqlInt32.Null rather than throwing.
		/// </summary>
		public virtual SqlInt32 SortOrder{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("SortOrder")){
			return new SqlInt32((int)row["SortOrder"]);}
			else return SqlInt32.Null;
}
else{
if(!row.IsNull(row.Table.Columns["SortOrder"],DataRowVersion.Original)){
return new SqlInt32((int)row["SortOrder",DataRowVersion.Original]);
}
else return SqlInt32.Null;
}
			}
			set{
			// SqlInt32.Null is written back as DBNull. Any other value is unwrapped with .Value,
			// so SortOrder = 3 stores a boxed int 3.
			if(value.IsNull){
				row["SortOrder"]=System.DBNull.Value;
			}
			else{
				row["SortOrder"]=value.Value;
			}
			}
		}
	}
}
namespace MimeRia.Infrastructure.JalriTo{

	/// <summary>
	/// Abstract wrapper over one material-list row. It has typed column properties, a parent Site
	/// reached through a relation, and two cached child collections built from the row's child
	/// rows.
	/// </summary>
	public abstract class MaterialListOrmTemplate : Business{
		/// <summary>
		/// Stays null until the collection is first needed; refreshJobToWorkflowAssignments creates
		/// and fills it.
		/// </summary>
		private JobToWorkflowAssignmentCollection _JobToWorkflowAssignments;
		/// <summary>
		/// Lazily built cache of detail wrappers, filled by refreshMaterialListDetails on first
		/// use.
		/// </summary>
		private MaterialListDetailCollection _MaterialListDetails;

		internal MaterialListOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext){
			row=ROW;
		}
		/// <summary>
		/// Positional column access with the same DBNull-to-null mapping as the other templates.
		/// </summary>
		public object this[int index]{
			get{
				if(row.IsNull(index)){
					return null;
				}
				else{
					return row[index];
				}
			}
			set{
				if(value==null){
				row[index]=System.DBNull.Value;
				}
				else{
				row[index]=value;
				}
			}
		}
		public object this[string property]{
			get{
				PropertyInfo piProperty=this.GetType().GetProperty(property);
				if(piProperty!=null && piProperty.CanRead){
					return piProperty.GetValue(this,null);
				}
				else{
					MethodInfo miMethod=this.GetType().GetMethod("Get"+property,new Type[0]);
					if(miMethod!=null){
						return miMethod.Invoke(this,null);
					}
					else return null;
				}
			}
			set{
				PropertyInfo piProperty=this.GetType().GetProperty(property);
				if(piProperty!=null && piProperty.CanWrite){
					piProperty.SetValue(this,value,null);
				}
				else{
					MethodInfo miMethod=this.GetType().GetMethod("Set"+property,new Type[]{value.GetType()});
					if(miMethod!=null){
						miMethod.Invoke(this,new object[]{value});
					}
				}
			}
		}
		public virtual bool IsDeleted(){
return (row.RowState==DataRowState.Deleted);
		}


		/// <summary>
		/// Unlike the other templates' integer keys, this one is writable. The getter still casts
		/// directly, so the column must not be DBNull when read.
		/// </summary>
		public virtual int MaterialListID{
			get{
			if(row.RowState!=DataRowState.Deleted){
			return (int)row["MaterialListID"];
}
else{
return(int)row["MaterialListID",DataRowVersion.Original];
}
			}
			set{
				row["MaterialListID"]=value;
			}
		}

		/// <summary>
		/// Nullable integer stored as SqlInt32. It is separate from the Site property below, which
		/// goes through a DataSet relation rather than this column.
		/// </summary>
		public virtual SqlInt32 SiteID{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("SiteID")){
			return new SqlInt32((int)row["SiteID"]);}
			else return SqlInt32.Null;
}
else{
if(!row.IsNull(row.Table.Columns["SiteID"],DataRowVersion.Original)){
return new SqlInt32((int)row["SiteID",DataRowVersion.Original]);
}
else return SqlInt32.Null;
}
			}
			set{
			if(value.IsNull){
				row["SiteID"]=System.DBNull.Value;
			}
			else{
				row["SiteID"]=value.Value;
			}
			}
		}

		/// <summary>
		/// String columns in this class all follow one pattern: DBNull reads as null, deleted rows
		/// read the Original version, and setters assign the value unchanged.
		/// </summary>
		public virtual string IDDKey{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("IDDKey")){
			return (string)row["IDDKey"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["IDDKey"],DataRowVersion.Original)){
return (string)row["IDDKey",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["IDDKey"]=value;
			}
		}

		public virtual string AltJobNo{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("AltJobNo")){
			return (string)row["AltJobNo"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["AltJobNo"],DataRowVersion.Original)){
return (string)row["AltJobNo",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["AltJobNo"]=value;
			}
		}

		public virtual string MaterialListName{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("MaterialListName")){
			return (string)row["MaterialListName"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["MaterialListName"],DataRowVersion.Original)){
return (string)row["MaterialListName",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["MaterialListName"]=value;
			}
		}

		public virtual string PlanLevel{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("PlanLevel")){
			return (string)row["PlanLevel"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["PlanLevel"],DataRowVersion.Original)){
return (string)row["PlanLevel",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["PlanLevel"]=value;
			}
		}

		public virtual string DesignPath{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("DesignPath")){
			return (string)row["DesignPath"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["DesignPath"],DataRowVersion.Original)){
return (string)row["DesignPath",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["DesignPath"]=value;
			}
		}

		public virtual string Creator{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("Creator")){
			return (string)row["Creator"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["Creator"],DataRowVersion.Original)){
return (string)row["Creator",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["Creator"]=value;
			}
		}

		/// <summary>
		/// A DateTime becomes SqlDateTime on read. The SqlDateTime constructor throws for dates
		/// outside its range (years 1753 to 9999), so a stored DateTime.MinValue would throw here.
		/// </summary>
		public virtual SqlDateTime CreationDateTime{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("CreationDateTime")){
			return new SqlDateTime((DateTime)row["CreationDateTime"]);}
			else return SqlDateTime.Null;
}
else{
if(!row.IsNull(row.Table.Columns["CreationDateTime"],DataRowVersion.Original)){
return new SqlDateTime((DateTime)row["CreationDateTime",DataRowVersion.Original]);
}
else return SqlDateTime.Null;
}
			}
			// SqlDateTime.Null clears the column to DBNull; any other value is stored as its
			// underlying DateTime.
			set{
			if(value.IsNull){
				row["CreationDateTime"]=System.DBNull.Value;
			}
			else{
				row["CreationDateTime"]=value.Value;
			}
			}
		}

		public virtual SqlDateTime ProductionDateTime{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("ProductionDateTime")){
			return new SqlDateTime((DateTime)row["ProductionDateTime"]);}
			else return SqlDateTime.Null;
}
else{
if(!row.IsNull(row.Table.Columns["ProductionDateTime"],DataRowVersion.Original)){
return new SqlDateTime((DateTime)row["ProductionDateTime",DataRowVersion.Original]);
}
else return SqlDateTime.Null;
}
			}
			set{
			if(value.IsNull){
				row["ProductionDateTime"]=System.DBNull.Value;
			}
			else{
				row["ProductionDateTime"]=value.Value;
			}
			}
		}

		public virtual SqlDateTime DeliveryDateTime{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("DeliveryDateTime")){
			return new SqlDateTime((DateTime)row["DeliveryDateTime"]);}
			else return SqlDateTime.Null;
}
else{
if(!row.IsNull(row.Table.Columns["DeliveryDateTime"],DataRowVersion.Original)){
return new SqlDateTime((DateTime)row["DeliveryDateTime",DataRowVersion.Original]);
}
else return SqlDateTime.Null;
}
			}
			set{
			if(value.IsNull){
				row["DeliveryDateTime"]=System.DBNull.Value;
			}
			else{
				row["DeliveryDateTime"]=value.Value;
			}
			}
		}

		public virtual string State{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("State")){
			return (string)row["State"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["State"],DataRowVersion.Original)){
return (string)row["State",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["State"]=value;
			}
		}

		public virtual string Style{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("Style")){
			return (string)row["Style"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["Style"],DataRowVersion.Original)){
return (string)row["Style",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["Style"]=value;
			}
		}

		/// <summary>
		/// Nullable decimal column. The stored value must be a decimal, because the cast unboxes
		/// and a double in the row would throw.
		/// </summary>
		public virtual SqlDecimal AmountInches{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("AmountInches")){
			return new SqlDecimal((decimal)row["AmountInches"]);}
			else return SqlDecimal.Null;
}
else{
if(!row.IsNull(row.Table.Columns["AmountInches"],DataRowVersion.Original)){
return new SqlDecimal((decimal)row["AmountInches",DataRowVersion.Original]);
}
else return SqlDecimal.Null;
}
			}
			set{
			if(value.IsNull){
				row["AmountInches"]=System.DBNull.Value;
			}
			else{
				row["AmountInches"]=value.Value;
			}
			}
		}

		public virtual SqlDecimal NSBPstockLengthFeet{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("NSBPstockLengthFeet")){
			return new SqlDecimal((decimal)row["NSBPstockLengthFeet"]);}
			else return SqlDecimal.Null;
}
else{
if(!row.IsNull(row.Table.Columns["NSBPstockLengthFeet"],DataRowVersion.Original)){
return new SqlDecimal((decimal)row["NSBPstockLengthFeet",DataRowVersion.Original]);
}
else return SqlDecimal.Null;
}
			}
			set{
			if(value.IsNull){
				row["NSBPstockLengthFeet"]=System.DBNull.Value;
			}
			else{
				row["NSBPstockLengthFeet"]=value.Value;
			}
			}
		}

		/// <summary>
		/// Nullable flag as SqlBoolean, which allows three states: true, false, or Null for DBNull.
		/// </summary>
		public virtual SqlBoolean RoundBeamsUpToNearestFoot{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("RoundBeamsUpToNearestFoot")){
			return new SqlBoolean((bool)row["RoundBeamsUpToNearestFoot"]);}
			else return SqlBoolean.Null;
}
else{
if(!row.IsNull(row.Table.Columns["RoundBeamsUpToNearestFoot"],DataRowVersion.Original)){
return new SqlBoolean((bool)row["RoundBeamsUpToNearestFoot",DataRowVersion.Original]);
}
else return SqlBoolean.Null;
}
			}
			// SqlBoolean.Null writes DBNull; otherwise the plain bool from .Value is stored.
			set{
			if(value.IsNull){
				row["RoundBeamsUpToNearestFoot"]=System.DBNull.Value;
			}
			else{
				row["RoundBeamsUpToNearestFoot"]=value.Value;
			}
			}
		}

		public virtual SqlDecimal RimStockLengthFeet{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("RimStockLengthFeet")){
			return new SqlDecimal((decimal)row["RimStockLengthFeet"]);}
			else return SqlDecimal.Null;
}
else{
if(!row.IsNull(row.Table.Columns["RimStockLengthFeet"],DataRowVersion.Original)){
return new SqlDecimal((decimal)row["RimStockLengthFeet",DataRowVersion.Original]);
}
else return SqlDecimal.Null;
}
			}
			set{
			if(value.IsNull){
				row["RimStockLengthFeet"]=System.DBNull.Value;
			}
			else{
				row["RimStockLengthFeet"]=value.Value;
			}
			}
		}

		public virtual SqlBoolean RoundRimUpToNearestFoot{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("RoundRimUpToNearestFoot")){
			return new SqlBoolean((bool)row["RoundRimUpToNearestFoot"]);}
			else return SqlBoolean.Null;
}
else{
if(!row.IsNull(row.Table.Columns["RoundRimUpToNearestFoot"],DataRowVersion.Original)){
return new SqlBoolean((bool)row["RoundRimUpToNearestFoot",DataRowVersion.Original]);
}
else return SqlBoolean.Null;
}
			}
			set{
			if(value.IsNull){
				row["RoundRimUpToNearestFoot"]=System.DBNull.Value;
			}
			else{
				row["RoundRimUpToNearestFoot"]=value.Value;
			}
			}
		}

		public virtual string LastMaintUser{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("LastMaintUser")){
			return (string)row["LastMaintUser"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["LastMaintUser"],DataRowVersion.Original)){
return (string)row["LastMaintUser",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["LastMaintUser"]=value;
			}
		}

		public virtual SqlDateTime LastMaintDate{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("LastMaintDate")){
			return new SqlDateTime((DateTime)row["LastMaintDate"]);}
			else return SqlDateTime.Null;
}
else{
if(!row.IsNull(row.Table.Columns["LastMaintDate"],DataRowVersion.Original)){
return new SqlDateTime((DateTime)row["LastMaintDate",DataRowVersion.Original]);
}
else return SqlDateTime.Null;
}
			}
			set{
			if(value.IsNull){
				row["LastMaintDate"]=System.DBNull.Value;
			}
			else{
				row["LastMaintDate"]=value.Value;
			}
			}
		}

		public virtual string Status{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("Status")){
			return (string)row["Status"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["Status"],DataRowVersion.Original)){
return (string)row["Status",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["Status"]=value;
			}
		}

		public virtual string Notes{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("Notes")){
			return (string)row["Notes"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["Notes"],DataRowVersion.Original)){
return (string)row["Notes",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["Notes"]=value;
			}
		}

		public virtual string PlanName{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("PlanName")){
			return (string)row["PlanName"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["PlanName"],DataRowVersion.Original)){
return (string)row["PlanName",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["PlanName"]=value;
			}
		}

		public virtual string OutfeedOptimization{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("OutfeedOptimization")){
			return (string)row["OutfeedOptimization"];}
			else return null;
}
else{
if(!row.IsNull(row.Table.Columns["OutfeedOptimization"],DataRowVersion.Original)){
return (string)row["OutfeedOptimization",DataRowVersion.Original];
}
else return null;
}
			}
			set{
				row["OutfeedOptimization"]=value;
			}
		}

		/// <summary>
		/// Nullable integer with the same SqlInt32 mapping as SiteID.
		/// </summary>
		public virtual SqlInt32 Version{
			get{
			if(row.RowState!=DataRowState.Deleted){
			if(!row.IsNull("Version")){
			return new SqlInt32((int)row["Version"]);}
			else return SqlInt32.Null;
}
else{
if(!row.IsNull(row.Table.Columns["Version"],DataRowVersion.Original)){
return new SqlInt32((int)row["Version",DataRowVersion.Original]);
}
else return SqlInt32.Null;
}
			}
			set{
			if(value.IsNull){
				row["Version"]=System.DBNull.Value;
			}
			else{
				row["Version"]=value.Value;
			}
			}
		}
		/// <summary>
		/// Parent record reached through the "SiteIDMaterialList" relation. Each read builds a new
		/// Site wrapper, so two reads give separate objects for the same row.
		/// </summary>
		public virtual Site Site{
			get{
				// The parent is looked up twice: once by relation object to test for null, and
				// again by relation name to build the wrapper.
				if(row.GetParentRow(DataSet.Relations["SiteIDMaterialList"])!=null){
					return new Site(DataContext,row.GetParentRow("SiteIDMaterialList"));
				}
				else return null;
			}
			set{
				if(value==null){
					// Passing null detaches this row from any Site by clearing its foreign-key
					// value through the relation.
					row.SetParentRow(null,DataSet.Relations["SiteIDMaterialList"]);
				}
				else{
					row.SetParentRow(value.row,DataSet.Relations["SiteIDMaterialList"]);
				}
			}
		}
		/// <summary>
		/// Rebuilds the cached child list from the DataSet. The cache is a snapshot, so rows
		/// attached or removed directly in the DataSet show up only after this runs.
		/// </summary>
		internal void refreshJobToWorkflowAssignments(){
			if(_JobToWorkflowAssignments==null){
				_JobToWorkflowAssignments=new JobToWorkflowAssignmentCollection();
			}
			// Clearing first makes repeated refreshes replace the list instead of adding the same
			// rows again.
			_JobToWorkflowAssignments.Clear();
			DataRow[] rows=row.GetChildRows("JobIDJobToWorkflowAssignment");
			foreach(DataRow r in rows){
				// A fresh wrapper is made for every child row, so wrappers handed out before a
				// refresh are not the ones in the rebuilt list.
				JobToWorkflowAssignment child=new JobToWorkflowAssignment(DataContext,r);
				_JobToWorkflowAssignments.Add(child);
			}
			// Links the collection back to this record so it can reach its owner.
			_JobToWorkflowAssignments.Parent=this;
		}
		/// <summary>
		/// Built on first access and then reused; later changes are picked up only through the Add
		/// and New methods or a refresh.
		/// </summary>
		public virtual JobToWorkflowAssignmentCollection JobToWorkflowAssignments{
			get{
				if(_JobToWorkflowAssignments==null){
					refreshJobToWorkflowAssignments();
				}
				return _JobToWorkflowAssignments;
			}
		}

		/// <summary>
		/// Attaches an existing child to this record and returns the result of the collection's
		/// Add, or IndexOf if the child's row already belongs here.
		/// </summary>
		public virtual int AddJobToWorkflowAssignment(JobToWorkflowAssignment newJobToWorkflowAssignment){
			// The cache must be filled before the child is re-parented. If the refresh ran
			// afterwards, it would pick up the child row and the Add below would list it twice.
			if(_JobToWorkflowAssignments==null){
				refreshJobToWorkflowAssignments();
			}
			// Compares parent rows, not wrappers, so a child already linked here is not
			// re-parented or added again.
			if(newJobToWorkflowAssignment.row.GetParentRow(DataSet.Relations["JobIDJobToWorkflowAssignment"])==row){
				return _JobToWorkflowAssignments.IndexOf(newJobToWorkflowAssignment);
			}
			else{
				// Setting the parent row writes this record's key into the child's foreign-key
				// column through the relation.
				newJobToWorkflowAssignment.row.SetParentRow(row,DataSet.Relations["JobIDJobToWorkflowAssignment"]);
			}
			return _JobToWorkflowAssignments.Add(newJobToWorkflowAssignment);

		}

		/// <summary>
		/// Creates a child row, adds it to its table, and links it to this record through
		/// AddJobToWorkflowAssignment.
		/// </summary>
		public virtual JobToWorkflowAssignment NewJobToWorkflowAssignment(){
			// Refreshing before the row exists keeps the new row out of the snapshot, so the Add
			// call below lists it exactly once.
			if(_JobToWorkflowAssignments==null){
				refreshJobToWorkflowAssignments();
			}
			// NewRow gives a detached row that has the table's schema and defaults but is not yet
			// in the table.
			JobToWorkflowAssignment child=new JobToWorkflowAssignment(DataContext,DataSet.Tables["JobToWorkflowAssignment"].NewRow());
			// The row is added to the table before it is parented, so any table constraints are
			// checked while its foreign key is still unset.
			DataSet.Tables["JobToWorkflowAssignment"].Rows.Add(child.row);
				AddJobToWorkflowAssignment(child);


			return child;
		}
		/// <summary>
		/// Same snapshot rebuild as for workflow assignments, following the
		/// "MaterialListIDMaterialListDetail" relation.
		/// </summary>
		internal void refreshMaterialListDetails(){
			if(_MaterialListDetails==null){
				_MaterialListDetails=new MaterialListDetailCollection();
			}
			_MaterialListDetails.Clear();
			DataRow[] rows=row.GetChildRows("MaterialListIDMaterialListDetail");
			foreach(DataRow r in rows){
				MaterialListDetail child=new MaterialListDetail(DataContext,r);
				_MaterialListDetails.Add(child);
			}
			_MaterialListDetails.Parent=this;
		}
		/// <summary>
		/// Lazily filled on first access, then cached; call refreshMaterialListDetails to resync
		/// with the DataSet.
		/// </summary>
		public virtual MaterialListDetailCollection MaterialListDetails{
			get{
				if(_MaterialListDetails==null){
					refreshMaterialListDetails();
				}
				return _MaterialListDetails;
			}
		}

		/// <summary>
		/// Same order as AddJobToWorkflowAssignment: fill the cache, skip the child if its row is
		/// already under this record, otherwise re-parent it and add it.
		/// </summary>
		public virtual int AddMaterialListDetail(MaterialListDetail newMaterialListDetail){
			if(_MaterialListDetails==null){
				refreshMaterialListDetails();
			}
			if(newMaterialListDetail.row.GetParentRow(DataSet.Relations["MaterialListIDMaterialListDetail"])==row){
				return _MaterialListDetails.IndexOf(newMaterialListDetail);
			}
			else{
				newMaterialListDetail.row.SetParentRow(row,DataSet.Relations["MaterialListIDMaterialListDetail"]);
			}
			return _MaterialListDetails.Add(newMaterialListDetail);

		}

		/// <summary>
		/// Creates a detail row, adds it to the "MaterialListDetail" table, then attaches it here.
		/// The refresh first keeps the new row from appearing twice.
		/// </summary>
		public virtual MaterialListDetail NewMaterialListDetail(){
			if(_MaterialListDetails==null){
				refreshMaterialListDetails();
			}
			MaterialListDetail child=new MaterialListDetail(DataContext,DataSet.Tables["MaterialListDetail"].NewRow());
			DataSet.Tables["MaterialListDetail"].Rows.Add(child.row);
				AddMaterialListDetail(child);


			return child;
		}
	}
}
