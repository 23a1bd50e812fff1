/*
 * Typed collection of NonTJProduct objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class NonTJProductCollection : NonTJProductCollectionOrmTemplate
	{
		public NonTJProductCollection () : base() {}
		
	}
}
