/*
 * Typed collection of Lock objects; adds only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class LockCollection : LockCollectionOrmTemplate
	{
		public LockCollection () : base() {}
		
	}
}
