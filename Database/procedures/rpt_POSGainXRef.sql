-- Pieces of job @MaterialListID with their point-of-sale SKU cross reference; run by 032 ReportGenerator from the report settings
SELECT pr.[ProjectName],s.[SiteName],ml.[MaterialListName],ml.[AltJobNo],ml.[PlanLevel],ml.[DeliveryDateTime],d.[PlotLabel],d.[ProductID],d.[ProductDescription],d.[ProductQuantity],d.[LengthDescription],x.[SKU],x.[Description] AS [SKUDescription],x.[Length] AS [SKULength]
FROM [MaterialListDetail] d JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID] LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID] LEFT JOIN [Project] pr ON pr.[ProjectID]=s.[ProjectID]
LEFT JOIN [GainReportXref] x ON x.[TJProductID]=d.[ProductID] WHERE d.[MaterialListID]=@MaterialListID AND d.[State]='Init' AND d.[IsDelete]=0 AND x.[ID] IS NOT NULL ORDER BY x.[SKU],d.[PlotLabel];
