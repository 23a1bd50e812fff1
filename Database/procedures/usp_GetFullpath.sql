-- Full path of grouping node @UID; called by 031 StoredProcedures.usp_GetFullpath
SELECT [FullName] FROM [ProjectGrouping] WHERE [Uid]=@UID;
