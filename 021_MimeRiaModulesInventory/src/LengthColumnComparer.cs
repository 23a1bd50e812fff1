using System;
using System.Collections;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;

namespace MimeRia.Modules.Inventory
{
    /// <summary>
    /// Orders the grid's Length cells by the length their feet, inches and sixteenths stand for,
    /// not by their text; a blank length counts as 0.
    /// </summary>
    public class LengthColumnComparer : IComparer
    {
        public int Compare(object x, object y)
        {
            return Inches((UltraGridCell)x).CompareTo(Inches((UltraGridCell)y));
        }

        private static double Inches(UltraGridCell cell)
        {
            string text = cell.Text;
            return string.IsNullOrEmpty(text) ? 0 : Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(text, ""));
        }
    }
}
