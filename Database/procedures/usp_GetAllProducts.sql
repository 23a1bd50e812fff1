-- Product groupings, all TJ products, and the grouping-to-non-TJ model map (in that order); called by MimeRia.Infrastructure.PersistenceManager and MimeRia.Infrastructure.JalriTo inventory persistence managers
SELECT * FROM [ProductGrouping] ORDER BY [GroupingName];
SELECT p.* FROM [TJProduct] p WHERE (p.[ProductGroupingID] IS NULL OR p.[ProductGroupingID] IN (SELECT [ProductGroupingID] FROM [ProductGrouping])) ORDER BY p.[ProductLabel];
SELECT DISTINCT n.[ProductGroupingID],n.[Model],n.[Supplier] FROM [NonTJProduct] n JOIN [ProductGrouping] g ON g.[ProductGroupingID]=n.[ProductGroupingID] WHERE IFNULL(n.[IsDelete],0)=0 AND n.[Model] IS NOT NULL ORDER BY n.[Model];
