/*
 * Copies every cut and mark operation recorded for one material list detail onto another detail,
 * giving each copy a freshly generated key, and writes the copies when Commit is called. All
 * instances share one static DataManager, so Save and Commit act on the same pending rows
 * whichever instance calls them.
 */
using System;
using OrmLib;
namespace MimeRia.Infrastructure.JalriTo
{
    [CLSCompliant(true)]
    public class CuttingMark
    {
        public CuttingMark(string connectStr)
        {
            // The manager is built only once, so the first instance's connection string is used
            // and later arguments are ignored.
            if (dm == null)
                dm = new DataManager(connectStr);
        }
        /// <summary>
        /// oldId selects the source rows and mldId becomes the MaterialListDetailID of each copy;
        /// nothing reaches the database until Commit.
        /// </summary>
        public void Save(int mldId,int oldId)
        {
            //1.cut
            dm.QueryCriteria.Clear();
            // Criteria were just cleared so filters from an earlier query on the shared manager
            // don't narrow this one.
            dm.QueryCriteria.And(JoinPath.CutOperation.Columns.MaterialListDetailID, oldId);
            CutOperationCollection cutOpCol = dm.GetCutOperationCollection();
            foreach (CutOperation item in cutOpCol)
            {
                // The same generated ID is passed as both constructor arguments of the copy.
                int operationID =  Util.GetPKForCuttingOperation(dm);
                CutOperation cutOp = dm.NewCutOperation(operationID,operationID);
                cutOp.Angle = item.Angle;
                cutOp.Bevel = item.Bevel;
                cutOp.CutType = item.CutType;
                cutOp.Diameter = item.Diameter;
                cutOp.IsDelete = item.IsDelete;
                cutOp.LastMaintDate = item.LastMaintDate;
                cutOp.LastMaintDate = item.LastMaintDate;
                cutOp.Length = item.Length;
                cutOp.State = item.State;
                cutOp.Version = item.Version;
                cutOp.Width = item.Width;
                cutOp.X = item.X;
                cutOp.Y = item.Y;
                cutOp.MaterialListDetailID = mldId;
            }


            //2.mark
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MarkOperation.Columns.MaterialListDetailID, oldId);
            MarkOperationCollection moCol = dm.GetMarkOperationCollection();

            foreach (MarkOperation item in moCol)
            {
                int operationID = Util.GetPKFormarkingOperation(dm);
                MarkOperation mo = dm.NewMarkOperation(operationID, operationID);
                mo.Justification = item.Justification;
                mo.Label = item.Label;
                mo.MarkType = item.MarkType;
                mo.X1 = item.X1;
                mo.X2 = item.X2;
                mo.IsDelete = item.IsDelete;
                mo.LastMaintDate = item.LastMaintDate;
                mo.MaterialListDetailID = mldId;
                mo.State = item.State;
                mo.Version = item.Version;
            }

        }
        public void Commit()
        {
            dm.CommitAll();
        }
        
        private static DataManager dm = null;
    }
}
