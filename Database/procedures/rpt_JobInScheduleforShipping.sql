-- Job @MaterialListID as scheduled for shipping: products and quantities; run by ReportingFramework ReportGenerator from the report settings
SELECT pr.[ProjectName],s.[SiteName],ml.[MaterialListName],ml.[AltJobNo],ml.[PlanLevel],ml.[DeliveryDateTime],ml.[ProductionDateTime],ml.[Status],d.[ProductID],d.[ProductDescription],SUM(d.[ProductQuantity]) AS [Quantity]
FROM [MaterialListDetail] d JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID] LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID] LEFT JOIN [Project] pr ON pr.[ProjectID]=s.[ProjectID]
WHERE d.[MaterialListID]=@MaterialListID AND d.[State]='Init' AND d.[IsDelete]=0 GROUP BY d.[ProductID],d.[ProductDescription] ORDER BY d.[ProductDescription];
