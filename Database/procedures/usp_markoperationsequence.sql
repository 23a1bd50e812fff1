-- Next MarkOperationSeq number into @ID; called by 031 StoredProcedures and Util.ExecSP
DELETE FROM [MarkOperationSeq];
INSERT INTO [MarkOperationSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
