-- Production runs that cut product @ProductID; called by MimeRia.Infrastructure.JalriTo StoredProcedures.usp_GetProductionRunsByProduct
SELECT DISTINCT r.[ProductionRunID],r.[ProductionRunName],r.[ProductionDateTime],r.[ProductionStatus]
FROM [ProductionRun] r JOIN [WorkOrder] w ON w.[ProductionRunID]=r.[ProductionRunID] JOIN [BatchedMaterialListDetail] b ON b.[WorkOrderID]=w.[WorkOrderID] JOIN [MaterialListDetail] d ON d.[MaterialListDetailID]=b.[MaterialListDetailID]
WHERE d.[ProductID]=@ProductID ORDER BY r.[ProductionDateTime] DESC;
