/*
 * Serializable typed collection of ProcessStatus objects with no added behavior.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class ProcessStatusCollection : bribeLioCollectionBase<ProcessStatus>
    {
        public ProcessStatusCollection() : base()
        { 

        }
    }
}
