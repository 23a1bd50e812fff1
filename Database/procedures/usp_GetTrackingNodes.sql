-- Tree nodes of jobs in a workflow and of their parent nodes, with version and status; called by MimeRia.Infrastructure.PersistenceManager WorkflowPersistenceManager.GetTrackingNodes
WITH j AS (SELECT g.* FROM [ProjectGrouping] g JOIN [MaterialList] ml ON ml.[MaterialListID]=g.[ChildID] WHERE g.[ImageIndex]=4 AND IFNULL(g.[IsDelete],0)=0 AND EXISTS(SELECT 1 FROM [JobToWorkflowAssignment] a WHERE a.[JobID]=ml.[MaterialListID]))
SELECT g.[Uid],g.[ParentID],g.[SName],g.[ChildID],g.[ImageIndex],g.[Version] AS [version],COALESCE(ml.[Status],s.[Status],pr.[Status]) AS [Status]
FROM [ProjectGrouping] g LEFT JOIN [MaterialList] ml ON g.[ImageIndex]=4 AND ml.[MaterialListID]=g.[ChildID] LEFT JOIN [Site] s ON g.[ImageIndex]=3 AND s.[SiteID]=g.[ChildID] LEFT JOIN [Project] pr ON g.[ImageIndex]=2 AND pr.[ProjectID]=g.[ChildID]
WHERE g.[Uid] IN (SELECT [Uid] FROM j UNION SELECT [ParentID] FROM j);
