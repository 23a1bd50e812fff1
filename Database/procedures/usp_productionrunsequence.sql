-- Next ProductionRunSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures (MimeRia.Infrastructure.CutServices Services)
DELETE FROM [ProductionRunSeq];
INSERT INTO [ProductionRunSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
