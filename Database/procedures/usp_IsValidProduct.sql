-- Y when @ProductID is a TJ product id, else N (id, answer); called by MimeRia.Infrastructure.Interface EntityHelper.IsTJProduct
SELECT @ProductID AS [ProductID],CASE WHEN EXISTS(SELECT 1 FROM [TJProduct] WHERE CAST([ProductID] AS TEXT)=@ProductID) THEN 'Y' ELSE 'N' END AS [IsValid];
