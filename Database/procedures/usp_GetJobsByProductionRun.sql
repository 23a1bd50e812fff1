-- Jobs batched in production run @ProductionRun with their outfeed optimization; called by MimeRia.Modules.Reports ReportsService.GetJobsForProductionRun
SELECT DISTINCT ml.[MaterialListID],IFNULL(ml.[OutfeedOptimization],'None') AS [OutfeedOptimization],ml.[MaterialListName]
FROM [WorkOrder] w JOIN [BatchedMaterialListDetail] b ON b.[WorkOrderID]=w.[WorkOrderID] JOIN [MaterialListDetail] d ON d.[MaterialListDetailID]=b.[MaterialListDetailID] JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID]
WHERE w.[ProductionRunID]=@ProductionRun;
