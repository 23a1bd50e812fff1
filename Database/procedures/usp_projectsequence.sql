-- Next ProjectSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures and Util.ExecSP
DELETE FROM [ProjectSeq];
INSERT INTO [ProjectSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
