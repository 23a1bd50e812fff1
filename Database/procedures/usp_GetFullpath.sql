-- Full path of grouping node @UID; called by MimeRia.Infrastructure.JalriTo StoredProcedures.usp_GetFullpath
SELECT [FullName] FROM [ProjectGrouping] WHERE [Uid]=@UID;
