/*
 * Typed collection of MaterialListSeq objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MaterialListSeqCollection : MaterialListSeqCollectionOrmTemplate
	{
		public MaterialListSeqCollection () : base() {}
		
	}
}
