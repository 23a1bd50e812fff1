-- Next MaterialListDetailSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures and Util.ExecSP
DELETE FROM [MaterialListDetailSeq];
INSERT INTO [MaterialListDetailSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
