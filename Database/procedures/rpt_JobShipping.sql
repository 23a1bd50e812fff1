-- Shipping list of job @MaterialListID by bundle and panel; run by ReportingFramework ReportGenerator from the report settings
SELECT pr.[ProjectName],s.[SiteName],ml.[MaterialListName],ml.[AltJobNo],ml.[PlanLevel],ml.[DeliveryDateTime],d.[BundleNumber],d.[PanelNumber],d.[PlotLabel],d.[ProductDescription],d.[ProductQuantity],d.[LengthDescription]
FROM [MaterialListDetail] d JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID] LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID] LEFT JOIN [Project] pr ON pr.[ProjectID]=s.[ProjectID]
WHERE d.[MaterialListID]=@MaterialListID AND d.[State]='Init' AND d.[IsDelete]=0 ORDER BY d.[BundleNumber],d.[PanelNumber],d.[PlotLabel];
