-- Root product id and label of TJ product @productID; called by 031 Util.GetProductInfor
SELECT IFNULL([RootProductID],[ProductID]) AS [RootProductID],[ProductLabel] FROM [TJProduct] WHERE [ProductID]=@productID;
