-- All TJ products, flagged when in the design consider list; called by MimeRia.Infrastructure.PersistenceManager OF4DesignPersistenceManager.GetAvailableProducts
SELECT p.[ProductID],p.[ProductLabel] AS [ProductName],p.[Series],p.[ProductSKU],CASE WHEN c.[ProductID] IS NULL THEN 0 ELSE 1 END AS [IsSelected]
FROM [TJProduct] p LEFT JOIN [ProductConsiderList] c ON c.[ProductID]=p.[ProductID] ORDER BY p.[ProductLabel];
