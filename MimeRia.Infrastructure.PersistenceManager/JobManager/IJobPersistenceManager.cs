/*
 * Declares the job data operations. PsjData can only be set, and Read, Insert, Update, Duplicate
 * and UpdateStatus take no arguments. Delete, GetLock and ReleaseLock pass their node or lock
 * explicitly.
 */
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using System.Xml;
using System.Collections.Generic;

namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    public interface IJobPersistenceManager
    {
        /// <summary>
        /// DM for JPM.
        /// </summary>
        DataManager DM { get; set; }
        /// <summary>
        /// The property has no getter, so callers can hand data in but cannot read it back through
        /// this interface.
        /// </summary>
        PSJData PsjData { set; }

        void Read();

        UpdateResult Insert();

        UpdateResult Update();

        bool IsDeleted(int Uid);

        UpdateResult Delete(PSJBase node);

        OptifabLock GetLock();

        /// <summary>
        /// Returns an UpdateResult and also reports a JobImportResult through the out parameter.
        /// </summary>
        UpdateResult Import(List<ProcessEntity> processEntities, XmlDataDocument doc, out JobImportResult jobImportResult);

        UpdateResult Duplicate();

        void ReleaseLock(OptifabLock theLock);

        void UpdateStatus();
    }
}
