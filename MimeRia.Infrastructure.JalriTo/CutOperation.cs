/*
 * Wraps one DataRow as a cut operation, using the base class's column and relation accessors.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System.Data;

    public class CutOperation : CutOperationOrmTemplate {
        internal CutOperation(DataManager dataContext, DataRow ROW) : base(dataContext, ROW) {
            row = ROW;
        }
    }
}
