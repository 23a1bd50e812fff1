/*
 * Declares the PermissionGroupRoleAssignment entity over a DataRow and its collection. The
 * internal constructor limits row-backed creation to this assembly.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class PermissionGroupRoleAssignment : PermissionGroupRoleAssignmentOrmTemplate
	{
		internal PermissionGroupRoleAssignment( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}

	public class PermissionGroupRoleAssignmentCollection : PermissionGroupRoleAssignmentCollectionOrmTemplate
	{
		public PermissionGroupRoleAssignmentCollection() :
			base()
		{        
		}
	}
}
