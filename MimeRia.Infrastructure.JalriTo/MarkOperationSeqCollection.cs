/*
 * Typed collection of MarkOperationSeq objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MarkOperationSeqCollection : MarkOperationSeqCollectionOrmTemplate
	{
		public MarkOperationSeqCollection () : base() {}
		
	}
}
