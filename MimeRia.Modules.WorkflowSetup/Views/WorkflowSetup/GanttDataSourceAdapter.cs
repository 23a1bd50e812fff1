/*
 * Converts a workflow process collection into Gantt chart data with one series and one item per
 * process. Each process's time span starts where the previous one ended, counting from a fixed
 * reference date. The span's ID is the process ID and its owner label is the process name.
 */
using System;

using Infragistics.UltraChart;
using Infragistics.UltraChart.Data;

using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.WorkflowSetup.Views.WorkflowSetup
{
    public class GanttDataSourceAdapter
    {
        #region Data Members
        GanttDataSource data = new GanttDataSource();
        #endregion // Data Members

        #region Public
        public GanttDataSource AdaptWorkflowProcessesToGanttData(WorkflowProcessCollection workflowProcessCollection)
        {
            // A new data source on each call keeps earlier results from piling up in the field.
            data = new GanttDataSource();

            GanttSeries series1 = data.Series.Add("Series1");

            DateTime refDate = new DateTime(2007, 1, 1);

            GanttItem item;
            int timeIndex;

            foreach (WorkflowProcess wp in workflowProcessCollection)
            {
                item = series1.Items.Add(wp.WorkflowProcessID.ToString());

                timeIndex = item.Times.Add(refDate, refDate.AddDays(wp.ProcessDuration));
                item.Times[timeIndex].ID = wp.WorkflowProcessID;

                // Advancing the reference date chains the spans end to end. For durations 3 and 2,
                // the first span covers days 0 to 3 and the second covers days 3 to 5.
                refDate = refDate.AddDays(wp.ProcessDuration);

                item.Times[timeIndex].Owner = wp.Process.ProcessName;
            }
            return data;
        }
        #endregion // Public
    }
}
