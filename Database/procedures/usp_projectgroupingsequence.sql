-- Next ProjectGroupingSeq number into @ID; called by 031 StoredProcedures and Util.ExecSP
DELETE FROM [ProjectGroupingSeq];
INSERT INTO [ProjectGroupingSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
