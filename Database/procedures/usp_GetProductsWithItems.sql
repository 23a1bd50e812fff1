-- Product groupings, TJ products that have items, and the grouping-to-non-TJ model map (in that order); called by 015 and 031 inventory persistence managers
SELECT * FROM [ProductGrouping] ORDER BY [GroupingName];
SELECT p.* FROM [TJProduct] p WHERE (p.[ProductGroupingID] IS NULL OR p.[ProductGroupingID] IN (SELECT [ProductGroupingID] FROM [ProductGrouping])) AND EXISTS(SELECT 1 FROM [TJProductItem] i WHERE i.[ProductID]=p.[ProductID]) ORDER BY p.[ProductLabel];
SELECT DISTINCT n.[ProductGroupingID],n.[Model],n.[Supplier] FROM [NonTJProduct] n JOIN [ProductGrouping] g ON g.[ProductGroupingID]=n.[ProductGroupingID] WHERE IFNULL(n.[IsDelete],0)=0 AND n.[Model] IS NOT NULL AND EXISTS(SELECT 1 FROM [NonTJProductItem] i WHERE i.[SupplierSeries]=n.[SupplierSeries]) ORDER BY n.[Model];
