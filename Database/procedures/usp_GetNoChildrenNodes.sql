-- Grouping nodes without undeleted children; called by MimeRia.Infrastructure.JalriTo PSJNodeMgr.GetNoChildrenNodes
SELECT g.* FROM [ProjectGrouping] g WHERE g.[IsDelete]=0 AND NOT EXISTS(SELECT 1 FROM [ProjectGrouping] c WHERE c.[ParentID]=g.[Uid] AND c.[IsDelete]=0);
