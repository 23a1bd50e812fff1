-- Quantities per point-of-sale SKU of job @MaterialListID; run by ReportingFramework ReportGenerator from the report settings
SELECT pr.[ProjectName],s.[SiteName],ml.[MaterialListName],ml.[AltJobNo],ml.[PlanLevel],ml.[DeliveryDateTime],x.[SKU],x.[Description] AS [SKUDescription],x.[Length] AS [SKULength],SUM(d.[ProductQuantity]) AS [Quantity]
FROM [MaterialListDetail] d JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID] LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID] LEFT JOIN [Project] pr ON pr.[ProjectID]=s.[ProjectID]
LEFT JOIN [GainReportXref] x ON x.[TJProductID]=d.[ProductID] WHERE d.[MaterialListID]=@MaterialListID AND d.[State]='Init' AND d.[IsDelete]=0 AND x.[ID] IS NOT NULL GROUP BY x.[SKU],x.[Description],x.[Length] ORDER BY x.[SKU];
