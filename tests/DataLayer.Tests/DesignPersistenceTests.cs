/*
 * Exercises the design persistence manager against the database shared by the "db" collection. The
 * first test saves the consider list three times and reads it back after each save. The second
 * test inserts a product with one mark, reads it back, moves the mark and saves it again as an
 * update. The job that the product belongs to is made and committed through the ORM's DataManager
 * before the persistence manager saves against its MaterialListID.
 */
using System.Collections;
using System.Data;
using System.Linq;
using System.Threading.Tasks;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.PersistenceManager.OF4Design;
using Xunit;
using Orm = MimeRia.Infrastructure.JalriTo;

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
            // The three lists tick 1074, then drop it, then tick it again, so a save that only
            // adds rows, or only removes them, fails on the second or third pass.
            foreach (int[] ticked in new[] { new[] { 1011, 1074, 1385 }, new[] { 1011, 1385 }, new[] { 1011, 1074, 1385 } })
            {
                // The save runs on a pool thread with a 30-second wait, so a save that blocks
                // turns into a failed assert rather than a hung run.
                Task<UpdateResult> save = Task.Run(() => pm.SaveProductConsiderList(new ArrayList(ticked)));
                Assert.True(save.Wait(30000), "The consider list's save did not end");
                Assert.True(save.Result.Result, save.Result.Message);
                // Both sides are sorted because the comparison is by sequence: the saved table
                // must hold exactly the ticked IDs, no more and no fewer.
                Assert.Equal(ticked.OrderBy(i => i), pm.GetProducts().Tables[0].Rows.Cast<DataRow>().Select(r => (int)r["ProductID"]).OrderBy(i => i));
            }
        }

        /// <summary>A mark saved without a justification, as insert allows, is loaded, moved and saved again.</summary>
        [Fact]
        public void AMarkSavedWithoutJustificationCanBeMovedAndSavedAgain()
        {
            var dm = new Orm.DataManager(Orm.Config.Dsn);
            Orm.MaterialList job = DbFixture.NewJob(dm, "Marks");
            // Committed before the save, so the job exists in the database when the product is
            // saved against its ID.
            dm.CommitAll();
            var pm = new OF4DesignPersistenceManager();
            var item = new Product { ProductID = "1011", PlotLabel = "A1", ProductQuantity = 1, LengthDescription = "8'", EntityAction = EntityAction.NEW };
            item.MarkOperations.Add(new Markoperation { MarkType = "SM", X1 = "200", Justification = string.Empty, EntityAction = EntityAction.NEW });
            UpdateResult r = pm.SaveProductForDesign(new Product { JobID = job.MaterialListID, UID = 1, ProductCollection = new ProductCollection { item } });
            Assert.True(r.Result, r.Message);

            Product saved = pm.GetProductForDesign(job.MaterialListID, "1011");
            // JobID and UID are set on the loaded product just as on the first save, rather than
            // relying on what the load filled in.
            saved.JobID = job.MaterialListID;
            saved.UID = 1;
            saved.ProductCollection[0].EntityAction = EntityAction.UPDATE;
            saved.ProductCollection[0].MarkOperations[0].X1 = "300";
            saved.ProductCollection[0].MarkOperations[0].EntityAction = EntityAction.UPDATE;
            r = pm.SaveProductForDesign(saved);

            Assert.True(r.Result, r.Message);
            // The stored X1 is expected back as "300.0", with one decimal place, not as the "300"
            // that was typed.
            Assert.Equal("300.0", pm.GetProductForDesign(job.MaterialListID, "1011").ProductCollection[0].MarkOperations[0].X1);
        }
    }
}
