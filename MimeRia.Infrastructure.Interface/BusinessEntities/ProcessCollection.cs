/*
 * Serializable typed collection of Process objects; ProcessGroup holds one as its process list.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class ProcessCollection : bribeLioCollectionBase<Process>
    {
        public ProcessCollection()
            : base()
        {

        }
    }
}
