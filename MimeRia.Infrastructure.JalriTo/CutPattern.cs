/*
 * Concrete entity over CutPatternOrmTemplate that only code in the same assembly can build from a
 * DataManager and a DataRow.
 */
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo {
   public class CutPattern : CutPatternOrmTemplate {

      internal CutPattern(DataManager dataContext, DataRow ROW) : 
         base(dataContext, ROW){
            this.row = ROW;
      }
   }
}
