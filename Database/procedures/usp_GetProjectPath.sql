-- Path of the groups above project node @UID (root left out) into @path; called by MimeRia.Infrastructure.JalriTo ProductEntityCollection
SELECT IFNULL((SELECT CASE WHEN instr(p.[FullName],'\')>0 THEN substr(p.[FullName],instr(p.[FullName],'\')+1) ELSE '' END FROM [ProjectGrouping] g JOIN [ProjectGrouping] p ON p.[Uid]=g.[ParentID] WHERE g.[Uid]=@UID),'') AS [@path];
