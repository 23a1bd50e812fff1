using System.Collections;
using Infragistics.Win.UltraWinGrid;

namespace MimeRia.Modules.CutOptimizer
{
    /// <summary>Orders the job grid's state icons by the job's Status, which the icon shows.</summary>
    public class ImageColumnComparer : IComparer
    {
        public int Compare(object x, object y)
        {
            return string.Compare(((UltraGridCell)x).Row.Cells["Status"].Text, ((UltraGridCell)y).Row.Cells["Status"].Text);
        }
    }
}
