/*
 * Contract for taking a lock on a batch and handing the resulting OptifabLock back.
 */
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.CutOptimizer.Interface.Services
{
    public interface RenvoRaOptimizerLock
    {
        OptifabLock GetLock(Batch batch);
        void ReleaseLock(OptifabLock alock);
    }

}
