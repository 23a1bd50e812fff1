/*
 * Typed collection of MaterialListDetailSeq objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MaterialListDetailSeqCollection : MaterialListDetailSeqCollectionOrmTemplate
	{
		public MaterialListDetailSeqCollection () : base() {}
		
	}
}
