-- Next WorkOrderSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures (MimeRia.Infrastructure.CutServices Services)
DELETE FROM [WorkOrderSeq];
INSERT INTO [WorkOrderSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
