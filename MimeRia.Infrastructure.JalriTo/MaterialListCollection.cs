/*
 * Typed collection of MaterialList objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MaterialListCollection : MaterialListCollectionOrmTemplate
	{
		public MaterialListCollection () : base() {}
		
	}
}
