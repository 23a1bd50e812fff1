-- Detailed material list of job @MaterialListID; run by ReportingFramework ReportGenerator from the report settings
SELECT pr.[ProjectName],s.[SiteName],ml.[MaterialListName],ml.[AltJobNo],ml.[PlanLevel],ml.[DeliveryDateTime],d.[PlotLabel],d.[ProductID],d.[ProductDescription],d.[ProductQuantity],d.[LengthDescription],d.[DecimalLength],d.[PanelNumber],d.[BundleNumber],d.[CutOrder],d.[PieceFunction]
FROM [MaterialListDetail] d JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID] LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID] LEFT JOIN [Project] pr ON pr.[ProjectID]=s.[ProjectID]
WHERE d.[MaterialListID]=@MaterialListID AND d.[State]='Init' AND d.[IsDelete]=0 ORDER BY d.[ProductDescription],d.[PlotLabel];
