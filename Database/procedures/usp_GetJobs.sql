-- Child nodes of grouping @ParentId, jobs only when open or changed since @JobCutOffDate; called by MimeRia.Infrastructure.JalriTo PSJNodeMgr.GetNodes
SELECT g.* FROM [ProjectGrouping] g LEFT JOIN [MaterialList] ml ON ml.[MaterialListID]=g.[ChildID]
WHERE g.[ParentID]=@ParentId AND g.[IsDelete]=0 AND (g.[ImageIndex]<>4 OR ml.[Status]='Open' OR ml.[LastMaintDate]>=@JobCutOffDate) ORDER BY g.[FullName];
