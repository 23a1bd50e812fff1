-- Label, depth and width of TJ product @ProductID; called by 012 GetProductDepthWidth
SELECT [ProductLabel],[ProductDepth],[Width] FROM [TJProduct] WHERE [ProductID]=@ProductID;
