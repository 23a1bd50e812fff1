-- Settings rows (DisplayName, Value, DefaultValue) for series unit sizes and grouping blocking-panel options; called by 015 ConfigPersistenceManager for 016's settings grid
SELECT 'Unit Size '||[ProductSeries]||' '||CAST([ProductWidth] AS TEXT) AS [DisplayName],CAST([UserValue] AS TEXT) AS [Value],CAST([DefaultValue] AS TEXT) AS [DefaultValue] FROM [ProductSeries]
UNION ALL SELECT 'Blocking Panel Options '||[GroupingName],CAST([BlockingPanelOptions] AS TEXT),CAST([DefaultBlockingPanelOptions] AS TEXT) FROM [ProductGrouping] WHERE [GroupingName] IS NOT NULL ORDER BY 1;
