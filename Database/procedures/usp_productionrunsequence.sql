-- Next ProductionRunSeq number into @ID; called by 031 StoredProcedures (012 Services)
DELETE FROM [ProductionRunSeq];
INSERT INTO [ProductionRunSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
