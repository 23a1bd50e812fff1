/*
 * Calls StoredProcedures wrappers on the shared database: a sequence procedure handing out
 * increasing IDs, and a report summing a job's pieces per product.
 */
using System.Data;
using MimeRia.Infrastructure.JalriTo;
using Xunit;

namespace DataLayer.Tests
{
    [Collection("db")]
    public class StoredProcedureTests
    {
        [Fact]
        public void SequenceProcedureReturnsANewIdThroughItsOutputParameter()
        {
            // Starting at 0 shows the value came from the output parameter.
            int first = 0, second = 0;
            StoredProcedures.usp_sessionid(ref first);
            StoredProcedures.usp_sessionid(ref second);
            Assert.True(first > 0);
            Assert.True(second > first);
        }

        [Fact]
        public void ReportProcedureSumsTheJobsPieces()
        {
            DataManager dm = new DataManager(Config.Dsn);
            MaterialList job = DbFixture.NewJob(dm, "report");
            // Three pieces: P1 quantity 2 at 1000, P1 quantity 1 at 2048, and P2 quantity 4 at
            // 500.
            foreach (var (product, qty, length) in new[] { ("P1", 2, 1000m), ("P1", 1, 2048m), ("P2", 4, 500m) })
            {
                MaterialListDetail d = dm.NewMaterialListDetail(Util.GetPKForMaterialDetail(dm), 1, job);
                d.PieceFunction = Util.PIECE_FUNCTION_JOB;
                d.State = Util.State_Init;
                // Product ID and description get the same text.
                d.ProductID = d.ProductDescription = product;
                d.ProductQuantity = qty;
                d.DecimalLength = length;
            }
            dm.CommitAll();

            DataRowCollection rows = StoredProcedures.rpt_LinearFootage(job.MaterialListID).Tables[0].Rows;
            // One row per product, with P1 expected first.
            Assert.Equal(2, rows.Count);
            Assert.Equal("P1", rows[0]["ProductID"]);
            // 2 + 1 = 3 pieces of P1.
            Assert.Equal(3, System.Convert.ToInt32(rows[0]["Quantity"]));
            // 2 × 1000 + 1 × 2048 = 4048, so each piece's length counts once per unit of quantity.
            Assert.Equal(4048m, System.Convert.ToDecimal(rows[0]["TotalLength"]));
        }
    }
}
