/*
 * Declares the PermissionGroup entity, built from a DataManager and one DataRow, and its
 * collection, both over OrmLib templates.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class PermissionGroup : PermissionGroupOrmTemplate
	{
		internal PermissionGroup( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}
	
	public class PermissionGroupCollection : PermissionGroupCollectionOrmTemplate
	{
		public PermissionGroupCollection() :
			base()
		{        
		}
	}
}
