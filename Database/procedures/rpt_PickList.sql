-- Pick list of production run @ProductionRunID: stock boards to pull per location, product and length; run by 032 ReportGenerator from the report settings
SELECT i.[Location],p.[ProductID],p.[ProductLabel],i.[Length] AS [StockLength],COUNT(*) AS [Boards],i.[InStock]
FROM [CutPattern] c JOIN [TJProductItem] i ON i.[ProductItemID]=c.[ProductItemID] LEFT JOIN [TJProduct] p ON p.[ProductID]=i.[ProductID]
WHERE c.[CutPatternID] IN (SELECT x.[CutPatternID] FROM [CutPiece] x JOIN [BatchedMaterialListDetail] b ON b.[MaterialListDetailID]=x.[MaterialListDetailID] JOIN [WorkOrder] w ON w.[WorkOrderID]=b.[WorkOrderID] WHERE w.[ProductionRunID]=@ProductionRunID) GROUP BY i.[Location],p.[ProductID],p.[ProductLabel],i.[Length],i.[InStock] ORDER BY i.[Location],p.[ProductLabel],i.[Length];
