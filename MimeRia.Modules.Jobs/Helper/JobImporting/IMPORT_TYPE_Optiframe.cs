/*
 * Imports a design drawing in one of two forms, chosen by whether its first line is one particular
 * root element. That form goes through a schema-conversion stylesheet into the material-list
 * stream; any other input is copied byte for byte. Either way, a second stylesheet then adds the
 * file name to the list and replaces the stream held in IMPORT_TYPE_Base. Failures return false
 * rather than throwing.
 */
using System;
using System.IO;
using System.Text;
using System.Xml.Xsl;
using Infragistics.Win.UltraWinTree;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public class IMPORT_TYPE_Optiframe : IMPORT_TYPE_Base, IMPORT_TYPE_Interface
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


		#region Import

		/// <summary>
		/// The first line alone decides the path, so a root element preceded by an XML declaration
		/// or split across lines takes the copy path. An empty file makes ReadLine return null,
		/// Equals then throws, and the catch returns false.
		/// </summary>
		public bool Import (System.IO.StreamReader DesignDrawingReader, string FilenameString)
		{
			Filename (FilenameString);
			try
			{
				// Must determine if we have a shopmate or xml file
				string xmlLine = DesignDrawingReader.ReadLine();
				if(xmlLine.Equals(@"<ShopMateImport xmlns=""http://www.TrusJoist.com/ShopMate"">"))
				{
					// convert shopmate to current schema
					DesignDrawingReader.BaseStream.Position = 0;	//reset stream position
					if(convertToCurrentSchema(DesignDrawingReader) == false)
					{
						return false;
					}
					SaveMemStream ("ShopMateImportedDesignDrawing.xml");
				}
				else
				{
					// swith the current MemStream with the import MemStream
					DesignDrawingReader.BaseStream.Position = 0;	//reset stream position
					// Reads BaseStream directly because the StreamReader has already buffered past
					// the first line. The loop runs Length times, so a 3-byte file copies bytes 0,
					// 1 and 2, appended at the material-list stream's current position.
					for(long i = 0; i <= DesignDrawingReader.BaseStream.Length - 1; i++)
						MaterialListMemStream().WriteByte((byte)DesignDrawingReader.BaseStream.ReadByte());

					SaveMemStream ("XmlImportedDesignDrawing.xml");
				}
				// add the designpath to the material list
				if(AddDesignPath() == true)
				{
					SaveMemStream ("XmlImportedDesignDrawingWithDesignPath.xml");
				}
				else
				{
					return false;
				}
				return true;
			}
			catch (Exception)
			{}
			return false;
		}
		bool IMPORT_TYPE_Interface.Import (System.IO.StreamReader DesignDrawingReader, string FilenameString)
		{
			return Import (DesignDrawingReader, FilenameString);
		}

		#endregion Import


		#region getInvalidProductList 
		public StringBuilder getInvalidProductList ()
		{
			
			return InvalidSB;
		}
		#endregion getInvalidProductList


		#region private functions

		/// <summary>
		/// Passes the file name as the stylesheet's filename parameter and collects the output in a
		/// separate stream. It then swaps in a fresh material-list stream and copies that output
		/// into it, so the list holds only the transformed XML. An exception before the swap leaves
		/// the previous stream in place and returns false.
		/// </summary>
		private bool AddDesignPath()
		{
			try
			{
				XsltArgumentList oxltArgumentList = new XsltArgumentList();
				oxltArgumentList.AddParam("filename","",this.Filename());
				MemoryStream oMemoryStream = new MemoryStream();
				XMLDataSet oDataSet = new XMLDataSet(MaterialListMemStream());

				oDataSet.streamTransformXML("addDesignPathToMaterialList.xslt",oxltArgumentList).WriteTo(oMemoryStream);
				MaterialListMemStream(new MemoryStream());
				oMemoryStream.WriteTo(MaterialListMemStream());
				return(true);
			}
			catch(Exception)
			{
			}
			return(false);
		}


		/// <summary>
		/// Copies the whole input into a private MemoryStream for the dataset, then writes the
		/// stylesheet's result into the material-list stream. Any exception is caught and yields
		/// false.
		/// </summary>
		private bool convertToCurrentSchema (StreamReader DesignDrawingReader)
		{
			try
			{
				MemoryStream oMemoryStream = new MemoryStream();
				
				DesignDrawingReader.BaseStream.Position = 0;	//reset stream position
				for (long i = 0; i <= DesignDrawingReader.BaseStream.Length - 1; i++) 
				{
					oMemoryStream.WriteByte((byte)DesignDrawingReader.BaseStream.ReadByte());
				}
		
				XMLDataSet oDataSet = new XMLDataSet(oMemoryStream);

				oDataSet.streamTransformXML("ShopMate.xslt", null).WriteTo(MaterialListMemStream());

				return(true);
			}
			catch(Exception)
			{
			}
			return(false);
		}

		#endregion private functions


		public IMPORT_TYPE_Optiframe()
		{
		}
	}
}
