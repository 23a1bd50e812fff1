-- Unit size (product series user value) of TJ product @ProductID, no row when none; called by MimeRia.Infrastructure.PersistenceManager ConfigPersistenceManager
SELECT s.[UserValue] FROM [TJProduct] p JOIN [ProductSeries] s ON s.[ProductSeries]=p.[Series] AND s.[ProductWidth]=p.[Width] WHERE p.[ProductID]=@ProductID AND s.[UserValue] IS NOT NULL;
