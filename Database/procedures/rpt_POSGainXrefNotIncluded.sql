-- Pieces of job @MaterialListID without a point-of-sale SKU cross reference; run by ReportingFramework ReportGenerator from the report settings
SELECT pr.[ProjectName],s.[SiteName],ml.[MaterialListName],ml.[AltJobNo],ml.[PlanLevel],ml.[DeliveryDateTime],d.[PlotLabel],d.[ProductID],d.[ProductDescription],d.[ProductQuantity],d.[LengthDescription]
FROM [MaterialListDetail] d JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID] LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID] LEFT JOIN [Project] pr ON pr.[ProjectID]=s.[ProjectID]
LEFT JOIN [GainReportXref] x ON x.[TJProductID]=d.[ProductID] WHERE d.[MaterialListID]=@MaterialListID AND d.[State]='Init' AND d.[IsDelete]=0 AND x.[ID] IS NULL ORDER BY d.[ProductDescription],d.[PlotLabel];
