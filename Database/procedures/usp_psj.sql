-- Job tree like usp_GetPSJTree for a quoted status or state @Status ('Partial', 'Retired'); called by MimeRia.Infrastructure.PersistenceManager JobPersistenceManager.ReadPSJData
DROP TABLE IF EXISTS temp.[psj_p];
CREATE TEMP TABLE [psj_p] AS SELECT CASE WHEN @CutOffDate LIKE '%/%/%' THEN printf('%04d-%02d-%02d',substr(substr(@CutOffDate,instr(@CutOffDate,'/')+1),instr(substr(@CutOffDate,instr(@CutOffDate,'/')+1),'/')+1,4),substr(@CutOffDate,1,instr(@CutOffDate,'/')-1),substr(substr(@CutOffDate,instr(@CutOffDate,'/')+1),1,instr(substr(@CutOffDate,instr(@CutOffDate,'/')+1),'/')-1)) ELSE @CutOffDate END AS [d],replace(@Status,'''','') AS [s];
SELECT g.[Uid],g.[ParentID] AS [ParentId],g.[ChildID] AS [ChildId],g.[ImageIndex],g.[SName] AS [Description],g.[Version],COALESCE(ml.[Status],s.[Status],pr.[Status]) AS [Status],ml.[State]
FROM [ProjectGrouping] g LEFT JOIN [MaterialList] ml ON g.[ImageIndex]=4 AND ml.[MaterialListID]=g.[ChildID] LEFT JOIN [Site] s ON g.[ImageIndex]=3 AND s.[SiteID]=g.[ChildID] LEFT JOIN [Project] pr ON g.[ImageIndex]=2 AND pr.[ProjectID]=g.[ChildID], [psj_p] p
WHERE IFNULL(g.[IsDelete],0)=0 AND g.[ParentID]<>-1 AND (g.[ImageIndex]<>4 OR ((ml.[Status]=p.[s] OR ml.[State] LIKE p.[s]||'%') AND ml.[LastMaintDate]>=p.[d]));
SELECT (SELECT MIN(j.[Uid]) FROM [ProjectGrouping] j WHERE j.[ImageIndex]=4 AND j.[ChildID]=d.[MaterialListID]) AS [Uid],d.[MaterialListID] AS [ParentId],MIN(d.[MaterialListDetailID]) AS [ChildId],5 AS [ImageIndex],d.[ProductDescription] AS [Description],MAX(d.[Version]) AS [Version],ml.[Status],MAX(d.[State]) AS [State]
FROM [MaterialListDetail] d JOIN [MaterialList] ml ON ml.[MaterialListID]=d.[MaterialListID], [psj_p] p
WHERE d.[IsDelete]=0 AND d.[State]='Init' AND d.[ProductQuantity]<>0 AND ((ml.[Status]=p.[s] OR ml.[State] LIKE p.[s]||'%') AND ml.[LastMaintDate]>=p.[d]) GROUP BY d.[MaterialListID],d.[ProductID],d.[ProductDescription],ml.[Status];
DROP TABLE [psj_p];
