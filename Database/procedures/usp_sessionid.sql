-- New login session id into @ID; called by 014 bribeLioSecurityManager through 031 StoredProcedures
DELETE FROM [SessionSeq];
INSERT INTO [SessionSeq]([DummyName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
