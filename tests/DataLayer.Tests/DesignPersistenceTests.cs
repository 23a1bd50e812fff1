/*
 * Saves the product consider list three times through OF4DesignPersistenceManager. After each save
 * it reads GetProducts back to check the list holds exactly the ticked ProductIDs.
 */
using System.Collections;
using System.Data;
using System.Linq;
using System.Threading.Tasks;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.PersistenceManager.OF4Design;
using Xunit;

namespace DataLayer.Tests
{
    [Collection("db")]
    public class DesignPersistenceTests
    {
        /// <summary>Each save of the consider list replaces the one before it, as Edit Material List's Available Products saves it.</summary>
        [Fact]
        public void TheConsiderListSavedAgainHoldsWhatWasTickedEachTime()
        {
            var pm = new OF4DesignPersistenceManager();
            // The middle save drops 1074 and the last restores it, so both removing and adding
            // back are checked.
            foreach (int[] ticked in new[] { new[] { 1011, 1074, 1385 }, new[] { 1011, 1385 }, new[] { 1011, 1074, 1385 } })
            {
                // Runs on a task so that a save that never returns fails after 30 s instead of
                // hanging the run.
                Task<UpdateResult> save = Task.Run(() => pm.SaveProductConsiderList(new ArrayList(ticked)));
                Assert.True(save.Wait(30000), "The consider list's save did not end");
                Assert.True(save.Result.Result, save.Result.Message);
                // Both sides are sorted, so row order does not matter.
                Assert.Equal(ticked.OrderBy(i => i), pm.GetProducts().Tables[0].Rows.Cast<DataRow>().Select(r => (int)r["ProductID"]).OrderBy(i => i));
            }
        }
    }
}
