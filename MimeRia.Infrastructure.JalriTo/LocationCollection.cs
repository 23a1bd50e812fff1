/*
 * Concrete, serializable collection of Location entities; its finding, filtering and sorting all
 * come from LocationCollectionOrmTemplate.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
    using System.Data.SqlTypes;
    using OrmLib;

	[Serializable]
	[TypedCollection(typeof(Location))]
    public class LocationCollection : LocationCollectionOrmTemplate
    {
        // Default construtor:
        public LocationCollection()
        {
        }
    }
}
