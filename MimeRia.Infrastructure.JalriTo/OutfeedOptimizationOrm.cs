/*
 * Declares the OutfeedOptimization entity, which wraps one DataRow tied to a DataManager, and its
 * collection type, both built on OrmLib template bases.
 */
using OrmLib;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public class OutfeedOptimization : OutfeedOptimizationOrmTemplate
	{
		internal OutfeedOptimization( DataManager dataContext, DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}

	public class OutfeedOptimizationCollection : OutfeedOptimizationCollectionOrmTemplate
	{
		public OutfeedOptimizationCollection() :
			base()
		{        
		}
	}
}
