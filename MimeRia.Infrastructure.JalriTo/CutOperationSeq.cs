/*
 * Concrete entity over CutOperationSeqOrmTemplate that only code in the same assembly can build
 * from a DataManager and a DataRow.
 */
using System.Data;

namespace MimeRia.Infrastructure.JalriTo {
   public class CutOperationSeq : CutOperationSeqOrmTemplate {

      internal CutOperationSeq(DataManager dataContext, DataRow ROW) : 
         base(dataContext, ROW){
            this.row = ROW;
      }
   }
}
