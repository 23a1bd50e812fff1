-- Inventory movements staged by production run @ProductionRunID; run by ReportingFramework ReportGenerator from the report settings
SELECT [WorkOrderName],[SourceLocation],[DestLocation],[DecimalLength],[Quantity],[UOM] FROM [InventoryStaging] WHERE [ProductionRunID]=@ProductionRunID ORDER BY [WorkOrderName],[DestLocation],[DecimalLength];
