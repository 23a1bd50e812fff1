-- Products in the design consider list; called by MimeRia.Infrastructure.PersistenceManager OF4DesignPersistenceManager.GetProducts
SELECT p.[ProductID],p.[ProductLabel] AS [ProductName],p.[Series],p.[ProductSKU] FROM [ProductConsiderList] c JOIN [TJProduct] p ON p.[ProductID]=c.[ProductID] ORDER BY p.[ProductLabel];
