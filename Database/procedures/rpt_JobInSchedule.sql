-- Jobs of production run @ProductionRunID with their dates; run by ReportingFramework ReportGenerator from the report settings
SELECT DISTINCT r.[ProductionRunName],r.[ProductionDateTime],w.[WorkOrderName],ml.[MaterialListID],ml.[MaterialListName],s.[SiteName],ml.[PlanLevel],ml.[DeliveryDateTime],ml.[Status]
FROM [WorkOrder] w JOIN [ProductionRun] r ON r.[ProductionRunID]=w.[ProductionRunID] JOIN [BatchedMaterialListDetail] b ON b.[WorkOrderID]=w.[WorkOrderID] JOIN [MaterialListDetail] d ON d.[MaterialListDetailID]=b.[MaterialListDetailID] AND d.[State]<>'Produce' JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID] LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID]
WHERE w.[ProductionRunID]=@ProductionRunID ORDER BY ml.[DeliveryDateTime],ml.[MaterialListName];
