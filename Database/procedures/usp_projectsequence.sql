-- Next ProjectSeq number into @ID; called by 031 StoredProcedures and Util.ExecSP
DELETE FROM [ProjectSeq];
INSERT INTO [ProjectSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
