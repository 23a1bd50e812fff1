/*
 * Serializable typed list of TrackingJob entities with nothing beyond its base.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class JobTrackingCollection : bribeLioCollectionBase<TrackingJob>
    {
    }
}
