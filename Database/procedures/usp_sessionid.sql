-- New login session id into @ID; called by MimeRia.Infrastructure.Module bribeLioSecurityManager through MimeRia.Infrastructure.JalriTo StoredProcedures
DELETE FROM [SessionSeq];
INSERT INTO [SessionSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
