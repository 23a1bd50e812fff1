/*
 * Serializable typed collection of ProcessGroup objects with no added behavior.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class ProcessGroupCollection : bribeLioCollectionBase<ProcessGroup>
    {
        public ProcessGroupCollection() : base()
        { 

        }
    }
}
