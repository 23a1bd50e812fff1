using System;
using System.Data;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using OrmLib;

using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   /// <summary>
   /// Base list for entity collections that can show themselves as a DataTable, push row edits back
   /// into the entities and record which ones changed.
   /// </summary>
   [Serializable]
   public class bribeLioCollectionBase<T> : List<T>, IiLevelBusinessEntity
   {
      #region Instance Variables
      /// <summary>
      /// Rebuilt on every GetDataTable call, so only the latest table's edits reach the entities.
      /// </summary>
      private DataTable dataTable = null;
      private ArrayList columnList = null;
      /// <summary>
      /// Maps each row to the entity it was built from, so an edited row can be traced
      /// back.
      /// </summary>
      [NonSerialized]
      private Hashtable objectHashMap = new Hashtable();
      /// <summary>
      /// Grows on every row change and is never cleared here, so one entity can appear more than
      /// once.
      /// </summary>
      private ArrayList dirtyEntities = new ArrayList();
      #endregion Instance Variables

      #region Constructor
      /// <summary>
      /// Protected, yet CreateInstance builds subclasses by reflection, so each concrete collection
      /// needs a public parameterless constructor.
      /// </summary>
      protected bribeLioCollectionBase(){}
      #endregion

      #region Public methods
      /// <summary>
      /// This method creates a Deep Copy of the passed instance
      /// </summary>
      /// <returns>A Deep Copy of the Collection</returns>
      public bribeLioCollectionBase<T> DeepCopy()
      {
         return bribeLioSerializeHelper.DeepCopy(this) as bribeLioCollectionBase<T>;
      }

      /// <summary>
      /// Gets a DataTable that represents the structure of the current collection.
      /// </summary>
      /// <param name="columnList">Name of the columns to be included in the DataTable</param>
      /// <returns>
      ///   A DataTable containing either the columns that represent the public properties or
      ///   the columns specified as part of the input collection.
      /// </returns>
      public DataTable GetDataTable(ArrayList columnList)
      {
         // Stored only for this build; GetDataTable resets it to null afterwards.
         this.columnList = columnList;
         return GetDataTable();
      }

      public ArrayList DirtyEntities
      {
         get
         {
            return dirtyEntities;
         }
      }

      /// <summary>
      /// Gets a DataTable that represents the structure of the current collection.
      /// </summary>
      /// <param name="columns">Name of the columns to be included in the DataTable</param>
      /// <returns>
      ///   A DataTable containing either the columns that represent the public properties or
      ///   the columns specified as part of the input collection.
      /// </returns>
      public DataTable GetDataTable(params string[] columns)
      {
         columnList = new ArrayList();
         foreach(string eachColumn in columns)
            columnList.Add(eachColumn);
         return GetDataTable();
      }

      /// <summary>
      /// Gets a DataTable that represents the structure of the current collection
      /// </summary>
      /// <returns>A DataTable containing the columns and data.</returns>
      public DataTable GetDataTable()
      {
         // The table is named after the type with "Collection" removed, e.g. BatchCollection gives
         // "Batch".
         dataTable = new DataTable(this.GetType().Name.Replace("Collection", string.Empty));
         CreateColumns();
         // Hooked before the rows are added, so filling the table raises RowChanged too; those
         // early events find no entity, because each row is mapped only after it is added.
         dataTable.RowChanged += new DataRowChangeEventHandler(dataTable_RowChanged);
         if(objectHashMap == null)
            objectHashMap = new Hashtable();
         PopulateData();
         // Cleared so a later call without columns falls back to all properties not marked
         // IgnoreColumn.
         columnList = null;
         return dataTable;
      }

      public void SortBy(string propertyName)
      {
         // Sorts in place ascending; List.Sort is not stable, so equal keys may change order.
         base.Sort(CreateEntityComparer(propertyName, SortType.Asc));
      }

      public void SortBy(string propertyName, SortType sortType)
      {
         base.Sort(CreateEntityComparer(propertyName, sortType));
      }

      private EntityComparer<T> CreateEntityComparer(string propertyName, SortType sortType)
      {
         EntityComparer<T> ec = new EntityComparer<T>();
         ec.PropertyName = propertyName;
         ec.SortType = sortType;
         return ec;
      }

      /// <summary>
      /// Returns the union of matches for each value in order; an entity matching two values is
      /// added twice.
      /// </summary>
      public IList FindBy(string propertyName, ArrayList propertyValues)
      {
         IList subSet = CreateInstance();

         IList temp;

         foreach(object value in propertyValues)
         {
            temp = FindBy(propertyName, value);
            MergeList(subSet, temp);
         }

         return subSet;
      }

      private void MergeList(IList source, IList listToMerge)
      {
         foreach(object eachObject in listToMerge)
         {
            source.Add(eachObject);
         }
      }

      /// <summary>
      /// Compares the string forms of both sides, so 5 and "5" match; a null property value compares
      /// as an empty string, and a null argument throws.
      /// </summary>
      public IList FindBy(string propertyName, object propertyValue)
      {
         IList subSet = CreateInstance();

         foreach(T obj in this)
         {
            if(Convert.ToString(bribeLioReflectionHelper.GetPropertyValue(obj, propertyName.Trim())) == propertyValue.ToString())
               subSet.Add(obj);
         }

         return subSet;
      }

      private IList CreateInstance()
      {
         // Returns a new empty collection of the same concrete type as this one.
         return (IList)Activator.CreateInstance(this.GetType());
      }

      /// <summary>
      /// Keeps the first entity for each distinct property value; any filter other than Unique
      /// gives an empty result.
      /// </summary>
      public IList FindBy(string propertyName, FilterCriteria filter)
      {
         ArrayList values = new ArrayList();

         IList subSet = CreateInstance();

         foreach(T obj in this)
         {
            string value = bribeLioReflectionHelper.GetPropertyValue(obj, propertyName).ToString();
            if(values.Contains(value) == false && filter == FilterCriteria.Unique )
            {
               subSet.Add(obj);
               values.Add(value);
            }
         }

         return subSet;
      }

      #endregion

      #region Private methods
      private void dataTable_RowChanged(object sender, DataRowChangeEventArgs e)
      {
         // Finds the entity through the row recorded when the row was created.
         T changedEntity = objectHashMap.ContainsKey(e.Row) ? (T)objectHashMap[e.Row] : default(T);
         if(changedEntity != null)
         {
            UpdateEntity(changedEntity, e.Row);
            // Added before the notifications so handlers already see the entity in DirtyEntities.
            dirtyEntities.Add(changedEntity);
            RowChanged(changedEntity);
            RaiseEventChangedEvent(changedEntity);
         }
      }

      private void RaiseEventChangedEvent(Object dirtyEntity)
      {
         if(EntityChanged != null)
         {
            // Entities that are not PSJBase arrive as null in the event arguments.
            EntityChanged(new EntityChangedEventArgs(dirtyEntity as PSJBase));
         }
      }

      /// <summary>
      /// Copies the row's column values back onto the entity's properties with the same names.
      /// </summary>
      private void UpdateEntity(T entity, DataRow changedRow)
      {
         Enum enumValue;
         foreach(PropertyInfo entityProperty in typeof(T).GetProperties())
         {
            if(changedRow.Table.Columns.Contains(entityProperty.Name) == false )
               continue;

            // Properties whose names end in "Collection" are never written back.
            if(changedRow[entityProperty.Name] == null || entityProperty.Name.EndsWith("Collection"))
               continue;

            if( entityProperty.PropertyType.IsEnum )
            {
               // Enum columns are read as int and turned back into the enum value; a non-int cell
               // throws here.
               enumValue = (Enum)Enum.Parse(entityProperty.PropertyType, ((int)changedRow[entityProperty.Name]).ToString() );
               entityProperty.SetValue(entity, enumValue, null);
               continue;
            }

            // Null, DBNull and empty strings are skipped, so a cell cannot be cleared back to
            // empty.
            if(changedRow[entityProperty.Name] != null && changedRow[entityProperty.Name] != DBNull.Value
               && string.IsNullOrEmpty(changedRow[entityProperty.Name].ToString()) == false)
               entityProperty.SetValue(entity, changedRow[entityProperty.Name], null);
         }
      }

      /// <summary>
      /// Hook for subclasses, called after the entity is updated and recorded as dirty.
      /// </summary>
      public virtual void RowChanged(T changedEntity)
      {
      }

      private void PopulateData()
      {
         foreach(object obj in this)
         {
            CreateDataRow(obj);
         }
      }

      /// <summary>
      /// Any failure here is passed on to the caller.
      /// </summary>
      private void CreateDataRow(Object obj)
      {
         DataRow rowToInsert = dataTable.NewRow();

         foreach(PropertyInfo objProperty in typeof(T).GetProperties())
         {
            // Nested entity properties are left out, matching CreateColumns.
            if(objProperty.PropertyType.IsSubclassOf(typeof(bribeLioBusinessEntityBase)))
               continue;

            // Must pick the same properties as CreateColumns, or setting a cell with no column
            // throws.
            if(columnList != null && columnList.Contains(objProperty.Name)
               || columnList == null && !bribeLioReflectionHelper.IsAttributeAvailable(objProperty, typeof(IgnoreColumn)))
               rowToInsert[objProperty.Name] = objProperty.GetValue(obj, null) ?? DBNull.Value;

         }
         dataTable.Rows.Add(rowToInsert);
         // Keyed by the row itself, so rows with equal hash codes do not clash.
         objectHashMap.Add(rowToInsert, obj);
      }

      /// <summary>
      /// Returns default(T), which is null for entity types, when the hash code is not mapped.
      /// </summary>
      protected T GetObject(Int32 hashCode)
      {
         foreach(DictionaryEntry entry in objectHashMap)
         {
            if(entry.Key.GetHashCode() == hashCode)
               return (T)entry.Value;
         }
         return default(T);
      }

      private void CreateColumns()
      {
         foreach(PropertyInfo objProperty in typeof(T).GetProperties())
         {
            // Same column rule as CreateDataRow: listed names, or every property without
            // IgnoreColumn when no list is given.
            if(objProperty.PropertyType.IsSubclassOf(typeof(bribeLioBusinessEntityBase)))
               continue;

            if(columnList != null && columnList.Contains(objProperty.Name)
               || columnList == null
               && !bribeLioReflectionHelper.IsAttributeAvailable(objProperty, typeof(IgnoreColumn)))
               dataTable.Columns.Add(objProperty.Name, Nullable.GetUnderlyingType(objProperty.PropertyType) ?? objProperty.PropertyType);
         }
      }

      #endregion Private methods


      [field: NonSerialized]
      public virtual event EntityChangedHandler EntityChanged;
   }
}
