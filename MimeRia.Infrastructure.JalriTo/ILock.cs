using System.Collections;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// A lock manager as LockFactory hands it out; OptiFabLockMgr is the one in use.
	/// </summary>
	public interface ILock
	{
		OptifabLock GetLock(LockResource lockResource, int pkID);
		OptifabLock GetLock(LockResource lockResource, ArrayList pkIDs);
		OptifabLock GetLock(Hashtable hashtable);
		void ReleaseLock(OptifabLock optifabLock);
	}

	/// <summary>
	/// The kinds of resource that can be locked; the name is stored as the lock's ResourceName.
	/// </summary>
	public enum LockResource
	{
		ProjectGrouping, OrmProjectGrouping, ProjectGroupingTable, iFsite, MaterialList, Material, ProductionRun,
		TJProductItem, NonTJProductItem, OPTITABLE, WorkflowCollection, ProcessCollection, ProcessGroupCollection, JobTypeCollection
	}
}
