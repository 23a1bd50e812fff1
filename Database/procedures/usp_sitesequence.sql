-- Next SiteSeq number into @ID; called by 031 StoredProcedures and Util.ExecSP
DELETE FROM [SiteSeq];
INSERT INTO [SiteSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
