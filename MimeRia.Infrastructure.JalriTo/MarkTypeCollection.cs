/*
 * Typed collection of MarkType objects; adds only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class MarkTypeCollection : MarkTypeCollectionOrmTemplate
	{
		public MarkTypeCollection () : base() {}
		
	}
}
