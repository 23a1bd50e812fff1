-- Next ArchiCADSequence number into @ID; called by 031 StoredProcedures (015 OF4Design, EntityAccessHelper: ArchiCAD ids)
DELETE FROM [ArchiCADSequence];
INSERT INTO [ArchiCADSequence]([SequenceName]) VALUES('x');
SELECT last_insert_rowid() AS [@ID];
