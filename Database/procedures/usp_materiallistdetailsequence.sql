-- Next MaterialListDetailSeq number into @ID; called by 031 StoredProcedures and Util.ExecSP
DELETE FROM [MaterialListDetailSeq];
INSERT INTO [MaterialListDetailSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
