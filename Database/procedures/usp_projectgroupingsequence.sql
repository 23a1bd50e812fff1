-- Next ProjectGroupingSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures and Util.ExecSP
DELETE FROM [ProjectGroupingSeq];
INSERT INTO [ProjectGroupingSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
