-- Next ArchiCADSequence number into @ID; called by MimeRia.Infrastructure.JalriTo StoredProcedures (MimeRia.Infrastructure.PersistenceManager OF4Design, EntityAccessHelper: ArchiCAD ids)
DELETE FROM [ArchiCADSequence];
INSERT INTO [ArchiCADSequence]([SequenceName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
