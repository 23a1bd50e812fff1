/*
 * Turns a design-drawing stream into a material list by passing it to the ArchicadToXML converter,
 * which writes into the MemoryStream held by IMPORT_TYPE_Base. The getter and setter pairs keep
 * import type, stream and file name in base-class properties. Each explicit IMPORT_TYPE_Interface
 * member forwards to its public counterpart, so callers using the interface see the same state.
 */
using System;
using System.IO;
using System.Text;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public class IMPORT_TYPE_Archicad : IMPORT_TYPE_Base, IMPORT_TYPE_Interface
	{

		#region IMPORT_TYPE
		public void IMPORTType (IMPORT_TYPE IMPORTType)
		{
			BaseIMPORTType = IMPORTType;
		}
		void IMPORT_TYPE_Interface.IMPORTType (IMPORT_TYPE import_TYPE)
		{
			IMPORTType (import_TYPE);
		}


		public IMPORT_TYPE IMPORTType()
		{
			return BaseIMPORTType;
		}
		IMPORT_TYPE IMPORT_TYPE_Interface.IMPORTType()
		{
			return IMPORTType ();
		}
		#endregion IMPORT_TYPE


		#region MaterialListMemStream
 
		public void MaterialListMemStream (System.IO.MemoryStream MaterialListMemStream)
		{
			BaseMaterialListMemStream = MaterialListMemStream;
		}
		void IMPORT_TYPE_Interface.MaterialListMemStream (System.IO.MemoryStream memoryStream)
		{
			MaterialListMemStream (memoryStream);
		}


		public System.IO.MemoryStream  MaterialListMemStream()
		{
			return BaseMaterialListMemStream;
		}
		System.IO.MemoryStream IMPORT_TYPE_Interface.MaterialListMemStream()
		{
			return MaterialListMemStream();
		}
		#endregion MaterialListMemStream


		#region Filename
		public void Filename (string Filename)
		{
			BaseFilename = Filename;
		}
		void IMPORT_TYPE_Interface.Filename (string filename)
		{
			Filename (filename);
		}


		public string  Filename()
		{
			return BaseFilename;
		}
		string  IMPORT_TYPE_Interface.Filename()
		{
			return Filename ();
		}
		#endregion Filename


		/// <summary>
		/// Stores the file name, then lets the converter write into the stream the base constructor
		/// created, passing DesignPath as null. If conversion fails, it returns false and leaves
		/// InvalidSB untouched. If conversion succeeds, InvalidSB takes the converter's list and
		/// the result is SaveMemStream's, which the base class returns as true.
		/// </summary>
		public bool Import (System.IO.StreamReader DesignDrawingReader, string FilenameString)
		{
			string DesignPath = null;
			ArchicadToXML archicadMaterialListGenerator = null;

			try
			{
				archicadMaterialListGenerator = ArchicadToXML.GetInstance();
			}
			catch (System.Exception )
			{}

			Filename (FilenameString);
			if (archicadMaterialListGenerator.Convert (DesignDrawingReader,
				MaterialListMemStream(), DesignPath, FilenameString))
			{
				// get a list of the invalid products
				InvalidSB = archicadMaterialListGenerator.getInvalidProductList();
			}
			else
				return false;

			return SaveMemStream ("ArchicadImportedDesignDrawingWithDesignPath.xml");
		}
		bool IMPORT_TYPE_Interface.Import (System.IO.StreamReader DesignDrawingReader, string FilenameString)
		{
			return Import (DesignDrawingReader, FilenameString);
		}


		/// <summary>
		/// Stays null until an Import call on this instance has converted successfully.
		/// </summary>
		public System.Text.StringBuilder getInvalidProductList ()
		{
			
			return InvalidSB;
		}

		public IMPORT_TYPE_Archicad()
		{
		}
	}
}
