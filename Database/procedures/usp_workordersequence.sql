-- Next WorkOrderSeq number into @ID; called by 031 StoredProcedures (012 Services)
DELETE FROM [WorkOrderSeq];
INSERT INTO [WorkOrderSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
