-- Root product id and label of TJ product @productID; called by MimeRia.Infrastructure.JalriTo Util.GetProductInfor
SELECT IFNULL([RootProductID],[ProductID]) AS [RootProductID],[ProductLabel] FROM [TJProduct] WHERE [ProductID]=@productID;
