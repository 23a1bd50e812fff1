/*
 * Grid summary that totals each row's LinearFootage cell as millimeters and shows the sum as a
 * feet-inches-sixteenths string. Begin zeroes the total, Aggregate adds one row, and End converts
 * and formats.
 */
using System;
using System.Text;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;

namespace MimeRia.Modules.CutOptimizer
{
    public class LinearFootageSummaryCalculator : ICustomSummaryCalculator
    {
        private decimal totals;

        internal LinearFootageSummaryCalculator()
        {
        }

        public void BeginCustomSummary(SummarySettings summarySettings, RowsCollection rows)
        {
            totals = 0;
        }

        public void AggregateCustomSummary(SummarySettings summarySettings, UltraGridRow row)
        {
            // Reads LinearFootage from the source column's band, whatever column carries the
            // summary. DBNull rows and values that fail decimal conversion add nothing.
            object value = row.GetCellValue(summarySettings.SourceColumn.Band.Columns["LinearFootage"]);
            if (value is DBNull)
                return;
            try
            {
                decimal localtotal = Convert.ToDecimal(value);
                totals += localtotal;
            }
            catch(Exception)
            {
            }
        }

        public object EndCustomSummary(SummarySettings summarySettings, RowsCollection rows)
        {
            // For example, a total of 304.8 mm converts to 12 inches before formatting.
            string result = StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(
                UnitConversion.GetInstance().Convert(Convert.ToDouble(totals),UOM.millimeter.Name,UOM.inch.Name).ToString());
            return result;
        }
    }
}
