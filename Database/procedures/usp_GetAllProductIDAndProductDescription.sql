-- Every TJ product: id, current (root) id and description; called by MimeRia.Infrastructure.CutServices GetProductDataTable (product id conversion)
SELECT [ProductID],IFNULL([RootProductID],[ProductID]) AS [NewProductID],[ProductLabel] AS [ProductDescription] FROM [TJProduct] ORDER BY [ProductID];
