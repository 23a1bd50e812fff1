-- In-feed summary of production run @ProductionRunID: boards per product and stock length; run by ReportingFramework ReportGenerator from the report settings
SELECT p.[ProductID],p.[ProductLabel],i.[Length] AS [StockLength],COUNT(*) AS [Boards],SUM(i.[Length]) AS [TotalLength]
FROM [CutPattern] c JOIN [TJProductItem] i ON i.[ProductItemID]=c.[ProductItemID] LEFT JOIN [TJProduct] p ON p.[ProductID]=i.[ProductID]
WHERE c.[CutPatternID] IN (SELECT x.[CutPatternID] FROM [CutPiece] x JOIN [BatchedMaterialListDetail] b ON b.[MaterialListDetailID]=x.[MaterialListDetailID] JOIN [WorkOrder] w ON w.[WorkOrderID]=b.[WorkOrderID] WHERE w.[ProductionRunID]=@ProductionRunID) GROUP BY p.[ProductID],p.[ProductLabel],i.[Length] ORDER BY p.[ProductLabel],i.[Length];
