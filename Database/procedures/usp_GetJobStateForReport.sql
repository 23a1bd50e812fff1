-- Batched jobs with their latest batch date (first row per job) since @CutOffDate; called by MimeRia.Infrastructure.JalriTo JobEntityCollection.PopulateDataForReport
SELECT DISTINCT ml.[MaterialListID],ml.[MaterialListName],r.[ProductionDateTime] AS [LastBatchedDate]
FROM [MaterialList] ml JOIN [MaterialListDetail] d ON d.[MaterialListID]=ml.[MaterialListID] JOIN [BatchedMaterialListDetail] b ON b.[MaterialListDetailID]=d.[MaterialListDetailID]
JOIN [WorkOrder] w ON w.[WorkOrderID]=b.[WorkOrderID] JOIN [ProductionRun] r ON r.[ProductionRunID]=w.[ProductionRunID]
WHERE r.[ProductionDateTime]>=@CutOffDate ORDER BY ml.[MaterialListID],r.[ProductionDateTime] DESC;
