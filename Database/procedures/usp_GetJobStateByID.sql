-- Batch state of job @jobID from its products (Init, PartialBatched, Batched; unbatched keeps its state); called by MimeRia.Infrastructure.JalriTo Util
WITH p AS (SELECT i.[ProductID],MAX(EXISTS(SELECT 1 FROM [MaterialListDetail] b WHERE b.[MaterialListID]=@jobID AND b.[State]='Batch' AND b.[ProductID]=i.[ProductID])) AS [bt]
 FROM [MaterialListDetail] i WHERE i.[MaterialListID]=@jobID AND i.[State]='Init' AND i.[IsDelete]=0 AND i.[ProductQuantity]<>0 GROUP BY i.[ProductID])
SELECT CASE WHEN (SELECT IFNULL(SUM([bt]),0) FROM p)=0 THEN IFNULL(ml.[State],'Init') WHEN (SELECT SUM([bt]) FROM p)<(SELECT COUNT(*) FROM p) THEN 'PartialBatched' ELSE 'Batched' END AS [State]
FROM [MaterialList] ml WHERE ml.[MaterialListID]=@jobID;
