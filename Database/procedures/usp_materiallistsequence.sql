-- Next MaterialListSeq number into @ID; called by 031 StoredProcedures and Util.ExecSP
DELETE FROM [MaterialListSeq];
INSERT INTO [MaterialListSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
