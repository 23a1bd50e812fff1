/*
 * Takes, refuses, releases and checks locks through OptiFabLockMgr, with the acting session chosen
 * per call by Manager. Each test works on its own resource and IDs because the locks stay in the
 * database shared by the collection.
 */
using System.Collections;
using System.Data.SqlClient;
using MimeRia.Infrastructure.JalriTo;
using Xunit;

namespace DataLayer.Tests
{
    [Collection("db")]
    public class LockTests
    {
        /// <summary>
        /// Util.SetUserId sets user 1 and the session before the manager is made, so the manager
        /// acts as that session.
        /// </summary>
        static ILock Manager(string session)
        {
            Util.SetUserId("1", session);
            return LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
        }

        [Fact]
        public void LockHeldByAnotherSessionIsRefusedAndItsHolderMayTakeItAgain()
        {
            Assert.True(Manager("A").GetLock(LockResource.MaterialList, 101).Success);
            // The holder taking the same lock again succeeds.
            Assert.True(Manager("A").GetLock(LockResource.MaterialList, 101).Success);

            OptifabLock one = Manager("B").GetLock(LockResource.MaterialList, 101);
            // 101 is held by A, so the whole request fails.
            OptifabLock many = Manager("B").GetLock(LockResource.MaterialList, new ArrayList { 102, 101 });
            Assert.False(one.Success);
            // User 1 is named Administrator in the refusal; the list request's message says
            // Resource(s).
            Assert.Equal("Resource locked by Administrator", one.Message);
            Assert.False(many.Success);
            Assert.Equal("Resource(s) locked by Administrator", many.Message);
            // 102 stays unlocked, so the failed list request took no part of it.
            Assert.False(((OptiFabLockMgr)Manager("B")).CheckLock(LockResource.MaterialList, 102));
        }

        [Fact]
        public void ReleasedLockMayBeTakenByAnotherSession()
        {
            ILock a = Manager("A");
            // Releases exactly the lock GetLock returned.
            a.ReleaseLock(a.GetLock(LockResource.ProductionRun, 7));
            Assert.True(Manager("B").GetLock(LockResource.ProductionRun, 7).Success);
        }

        [Fact]
        public void ReleasingTheSessionsLocksLeavesOtherSessionsLocks()
        {
            Assert.True(Manager("C").GetLock(LockResource.Material, new ArrayList { 1, 2 }).Success);
            Assert.True(Manager("D").GetLock(LockResource.Material, 3).Success);
            // Manager("D") made D current, so C is set again before its session's locks are
            // released.
            Util.SetUserId("1", "C");
            Util.ReleaseLocksofCurrentSession();
            var check = (OptiFabLockMgr)Manager("D");
            Assert.False(check.CheckLock(LockResource.Material, 1) || check.CheckLock(LockResource.Material, 2));
            Assert.True(check.CheckLock(LockResource.Material, 3));
        }

        [Fact]
        public void ASecondLockRowOnOneItemIsADuplicateKey()
        {
            DataManager dm = new DataManager(Config.Dsn);
            User admin = Util.GetUserById("1", dm);
            // Two sessions lock the same Site row directly through the DataManager.
            dm.NewLock("Site", 5, "E", admin);
            dm.NewLock("Site", 5, "F", admin);
            // 2627 is the SQL Server error number for a duplicate key.
            Assert.Equal(2627, Assert.Throws<SqlException>(() => dm.CommitAll()).Number);
        }
    }
}
