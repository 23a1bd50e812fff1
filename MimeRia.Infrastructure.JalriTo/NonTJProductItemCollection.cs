/*
 * Typed collection of NonTJProductItem objects with only a parameterless constructor.
 */
using OrmLib;
using System.Data.Common;
using System.Data.OleDb;

namespace MimeRia.Infrastructure.JalriTo
{
	public class NonTJProductItemCollection : NonTJProductItemCollectionOrmTemplate
	{
		public NonTJProductItemCollection () : base() {}
		
	}
}
