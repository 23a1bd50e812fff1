/*
 * Typed collection of Location objects; adds only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class LocationCollection : LocationCollectionOrmTemplate
	{
		public LocationCollection () : base() {}
		
	}
}
