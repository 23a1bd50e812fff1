/*
 * Typed collection of MarkOperation objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MarkOperationCollection : MarkOperationCollectionOrmTemplate
	{
		public MarkOperationCollection () : base() {}
		
	}
}
