-- Next SiteSeq number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures and Util.ExecSP
DELETE FROM [SiteSeq];
INSERT INTO [SiteSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
