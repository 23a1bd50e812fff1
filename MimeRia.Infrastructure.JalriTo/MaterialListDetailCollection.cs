/*
 * Typed collection of MaterialListDetail objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MaterialListDetailCollection : MaterialListDetailCollectionOrmTemplate
	{
		public MaterialListDetailCollection () : base() {}
		
	}
}
