/*
 * Serializable typed list of JobLocation entities adding nothing to its base.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class JobLocationCollection : bribeLioCollectionBase<JobLocation>
    {
    }
}
