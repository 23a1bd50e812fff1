-- Next MarkOperationSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures and Util.ExecSP
DELETE FROM [MarkOperationSeq];
INSERT INTO [MarkOperationSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
