-- Next CutOperationSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures and Util.ExecSP
DELETE FROM [CutOperationSeq];
INSERT INTO [CutOperationSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
