/*
 * Declares the Process entity, built from a DataManager and one DataRow, and its parameterless
 * collection type over OrmLib templates.
 */
using OrmLib;
using System.Diagnostics;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class Process : ProcessOrmTemplate
	{
		internal Process( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}

	public class ProcessCollection : ProcessCollectionOrmTemplate
	{
		public ProcessCollection() :
			base()
		{        
		}
	}

}
