// The program's report classes: each adds its subreports, in the order ReportGeneratorSettings.xml lists them.
using CrystalDecisions.CrystalReports.Engine;

namespace MimeRia.Reports
{
    /// <summary>
    /// Classes with no constructor add no subreports and differ from a plain ReportDocument only in
    /// their type name.
    /// </summary>
    public class ProductionStats : ReportDocument { }
    /// <summary>
    /// A single Add leaves one empty ReportDocument in Subreports, at index 0; InFeedSummary,
    /// JobsInWorkOrder, PrepullList and JobShippingReport do the same.
    /// </summary>
    public class BatchSummary : ReportDocument { public BatchSummary() { Subreports.Add(new ReportDocument()); } }
    public class InFeedSummary : ReportDocument { public InFeedSummary() { Subreports.Add(new ReportDocument()); } }
    public class Inventory : ReportDocument { }
    public class JobDetail : ReportDocument { }
    public class JobsInWorkOrder : ReportDocument { public JobsInWorkOrder() { Subreports.Add(new ReportDocument()); } }
    public class Optimizer : ReportDocument { }
    public class OptimizerSummary : ReportDocument { }
    public class OutFeedBlockingPanelAndDrop : ReportDocument { }
    public class PickList : ReportDocument { }
    public class PrepullList : ReportDocument { public PrepullList() { Subreports.Add(new ReportDocument()); } }
    public class WorkOrderwithjobdetail : ReportDocument { }
    public class WorkOrderSummaryByJobReport : ReportDocument { }
    public class OutFeedUnsortedFloor : ReportDocument { }
    public class OutfeedByPyramid : ReportDocument { }
    public class OutfeedByDeferredPyramid : ReportDocument { }
    public class OutFeedReportExternalSortByBundle : ReportDocument { }
    public class OutFeedReportExternalSortByUnitsize : ReportDocument { }
    public class OutFeedReportPanelsByBundle : ReportDocument { }
    public class JobShippingReport : ReportDocument { public JobShippingReport() { Subreports.Add(new ReportDocument()); } }
    public class InventorySummary : ReportDocument { }
    public class InventorySummaryByLocation : ReportDocument { }
    /// <summary>
    /// The only class with two subreports: Subreports holds two empty ReportDocument objects, at
    /// index 0 and 1, in the order they are added.
    /// </summary>
    public class POSGainXref : ReportDocument { public POSGainXref() { Subreports.Add(new ReportDocument()); Subreports.Add(new ReportDocument()); } }
    public class LinearFtgbyProduct : ReportDocument { }
    public class DetailedMaterialList : ReportDocument { }
    public class OperationList : ReportDocument { }
    public class ConfigurationReport : ReportDocument { }
}
