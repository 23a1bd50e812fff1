-- Jobs with site, project, tree node and job type, open ones or those changed since @CutOffDate; called by MimeRia.Infrastructure.JalriTo JobEntityCollection.PopulateData
SELECT ml.[MaterialListID] AS [materiallistId],ml.[State] AS [jobState],s.[SiteName] AS [sitename],pr.[ProjectName] AS [projectname],ml.[AltJobNo],ml.[PlanLevel],t.[WorkflowJobTypeName] AS [JobType],g.[IsDelete],ml.[MaterialListName],ml.[OutfeedOptimization],ml.[DeliveryDateTime],g.[FullName],ml.[SiteID] AS [SiteId],g.[Uid],g.[ParentID],g.[Version] AS [version],ml.[Status]
FROM [MaterialList] ml JOIN [ProjectGrouping] g ON g.[ChildID]=ml.[MaterialListID] AND g.[ImageIndex]=4 AND g.[IsDelete]=0
LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID] LEFT JOIN [Project] pr ON pr.[ProjectID]=s.[ProjectID]
LEFT JOIN [JobToWorkflowAssignment] j ON j.[JobID]=ml.[MaterialListID] LEFT JOIN [WorkflowJobGroupToWorkflowJobTypeAssignment] a ON a.[WorkflowJobGroupToWorkflowJobTypeAssignmentID]=j.[WorkflowJobGroupToWorkflowJobTypeAssignmentID] LEFT JOIN [WorkflowJobType] t ON t.[WorkflowJobTypeID]=a.[WorkflowJobTypeID]
WHERE ml.[Status]='Open' OR ml.[LastMaintDate]>=@CutOffDate;
