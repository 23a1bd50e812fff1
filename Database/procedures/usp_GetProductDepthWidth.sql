-- Label, depth and width of TJ product @ProductID; called by MimeRia.Infrastructure.CutServices GetProductDepthWidth
SELECT [ProductLabel],[ProductDepth],[Width] FROM [TJProduct] WHERE [ProductID]=@ProductID;
