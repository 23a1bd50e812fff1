-- Next MaterialListSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures and Util.ExecSP
DELETE FROM [MaterialListSeq];
INSERT INTO [MaterialListSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
