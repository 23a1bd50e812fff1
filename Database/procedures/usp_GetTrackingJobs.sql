-- Open jobs in a workflow with site and total piece length; called by MimeRia.Infrastructure.PersistenceManager WorkflowPersistenceManager.GetTrackingProcessGroups
SELECT ml.[MaterialListID],ml.[MaterialListName],s.[SiteName],IFNULL((SELECT SUM(d.[DecimalLength]*d.[ProductQuantity]) FROM [MaterialListDetail] d WHERE d.[MaterialListID]=ml.[MaterialListID] AND d.[State]='Init' AND d.[IsDelete]=0),0) AS [Length]
FROM [MaterialList] ml LEFT JOIN [Site] s ON s.[SiteID]=ml.[SiteID] WHERE ml.[Status]='Open' AND EXISTS(SELECT 1 FROM [JobToWorkflowAssignment] j WHERE j.[JobID]=ml.[MaterialListID]);
