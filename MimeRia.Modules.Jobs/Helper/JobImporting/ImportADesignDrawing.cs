/*
 * Drives a design-drawing import: it picks an adapter for the chosen import type, reads the file
 * through it and loads the resulting material list into a dataset, optionally grouping it into a
 * compressed table. Later calls save the uncompressed XML under the application folder or write it
 * to the database. These steps pass state through the single instance's public fields, so a load
 * must come before saving or writing job detail.
 */
using System;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Data;
using System.Xml.Serialization;
using System.Xml.Xsl;
using Microsoft.VisualBasic;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Modules.SharedServices.Services.Interface;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;

using MimeRia.Modules.Jobs.Interface;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public class ImportADesignDrawing
	{
		const string errMsg = @" is not a valid file format. Import cannot be completed.";

		#region -- singleton creation
		/// <summary>
		/// The nested class creates the instance only when GetInstance first reads INSTANCE, and
		/// type initialization makes that happen once.
		/// </summary>
		private class NestedInstance
		{
			internal static readonly ImportADesignDrawing INSTANCE = new ImportADesignDrawing();
		}

		//****************************************

		private ImportADesignDrawing() {}
		
		//****************************************

		public static ImportADesignDrawing GetInstance()
		{
			return NestedInstance.INSTANCE;
		}
		#endregion

		//****************************************

		private IMPORT_TYPE mImportType;
		public IMPORT_TYPE ImportType;

		private string mFilename;
		public string Filename;

		public XMLDataSet XmlDataSet;
		public XMLDataSet UnCompressedXmlDataSet;
		public XMLDataSet XmlDataSetFlat;
		public DataTable CompressedDataTable;
		public string UncompressedXmlKey;
		public string savePath;

		//****************************************

		public StreamReader DesignDrawingReader;
		public IMPORT_TYPE_Interface Import = null;
		public OpenDesignDrawingFile OpenDesignDrawingFileDialog;

		private System.Text.StringBuilder mInvalidSB;


		/// <summary>
		/// Progress moves through 20, 40 and 60, and the bar is hidden at the end; either UI
		/// argument may be null. Any failure is rethrown as an Exception carrying errMsg, with the
		/// original as the inner exception. This includes a null adapter, a file that cannot be
		/// opened, or a compressMaterialList value that bool.Parse rejects.
		/// </summary>
		public bool LoadDesignDrawingIntoCompressedTable(StatusBarPanel mstaStatusBarPanel1, ProgressBar mProgressBar)
		{
			try
			{
				// Get the Adapter, based on the file Type
				Import = IMPORT_TYPE_Factory.GetInstance().Build(DrawingImportType);
				
				// inform user of progress
				if (mstaStatusBarPanel1!=null)
					mstaStatusBarPanel1.Text = "Importing design drawing...please wait.";
				if (mProgressBar!=null)
				{
					mProgressBar.Visible = true;
					mProgressBar.Value = 20;
				}

				// open the drawing for input
				FileInfo dataFile = new FileInfo(DrawingFilename);
				// use a FileStream to get the length of the file
				FileStream fs = dataFile.OpenRead();		
				// create a stream reader of the filename
				DesignDrawingReader = new StreamReader(fs);
				
				// extract the material list from the design drawing
				Import.Import(DesignDrawingReader,DrawingFilename);
				// retreive the invalid product list
				mInvalidSB = Import.getInvalidProductList();

				// tell user of progress
				if (mstaStatusBarPanel1!=null)
					mstaStatusBarPanel1.Text = "Creating material list dataset...please wait.";
				if (mProgressBar!=null)
					mProgressBar.Value = 40;

				// read the material list into a dataset
				XmlDataSet = new XMLDataSet(
					AppConfig.GetInstance().XmlFilenames.Get("ImportSchema"), 
					Import.MaterialListMemStream());

				// With compression off, UnCompressedXmlDataSet and CompressedDataTable keep
				// whatever earlier calls left in them.
				if (bool.Parse((string)AppConfig.GetInstance().AutoActions["compressMaterialList"]))
				{
					// inform user
					if (mstaStatusBarPanel1!=null)
						mstaStatusBarPanel1.Text = "Grouping material list by plot label...please wait.";
					if (mProgressBar!=null)
						mProgressBar.Value = 60;

					// save the uncompressed dataset when option is selected.
					// Uncompressed dataset serves as lookup table
					UnCompressedXmlDataSet = XmlDataSet;

					// compress material list and pass to VIEW
					CompressMaterialListStrategyViaNodeIter cmlsvni =
						new CompressMaterialListStrategyViaNodeIter(XmlDataSet);

					CompressedDataTable = cmlsvni.compressedDataTable;
				}

				// tell user we are done
				if (mstaStatusBarPanel1!=null)
					mstaStatusBarPanel1.Text = "Finished loading the design drawing.";
				if (mProgressBar!=null)
					mProgressBar.Visible = false;

				// The finally block closes the reader again to cover exits by exception; closing
				// an already closed reader does nothing.
				DesignDrawingReader.Close();
			}
			catch (Exception e)
			{
				throw new Exception(errMsg,e);
			}
			finally
			{
				if(DesignDrawingReader != null)
					DesignDrawingReader.Close();
			}

			return true;
		}


		public bool LoadDesignDrawingIntoCompressedTable()
		{
			return LoadDesignDrawingIntoCompressedTable(null, null);
		}
 


		public System.Text.StringBuilder getInvalidProductList()
		{
			return mInvalidSB;
		}


		/// <summary>
		/// Splits the configured location on backslashes and keeps only the second part when there
		/// are several, so .\Drawings\Old becomes Drawings. It then places that under
		/// Application.StartupPath and ensures a trailing backslash. A failure to create the
		/// directory is ignored.
		/// </summary>
		public void SaveUncompressedXmlToDataDirectory()
		{
			// determine where the design drawing belongs, and save it there
			// script to ensure proper directory
			// Determine the path of the current drawing location
			savePath = AppConfig.GetInstance().XmlDataLocations.Get("DesignDrawings");
			string [] temp1;
			temp1 = savePath.Split("\\".ToCharArray());

			if (temp1.Length > 1)
			{
				savePath = temp1[1];
			}
			savePath = Application.StartupPath + "\\" + savePath;

			DirectoryInfo di = new DirectoryInfo(savePath);
			if (! di.Exists)
			{
				try
				{
					Directory.CreateDirectory(savePath);
				}
				catch (Exception)
				{
				}
			}
			if (! savePath.EndsWith("\\"))
				savePath += "\\";

			// Joins the configured abbreviation, the base name of the public Filename field (which
			// is set separately from DrawingFilename) and the current time with a leading space;
			// hh gives a 12-hour clock.
			UncompressedXmlKey = 
				AppConfig.GetInstance().XmlDataLocations.Get("ImportDesignDrawingAbbreviation") + 
				Path.GetFileNameWithoutExtension(Filename) + 
				Strings.Format(System.DateTime.Now," yyyy-MM-dd hh-mm-ss") + ".xml";

			SaveUncompressedXmlToDataDirectoryPostProcessing();
		}


		/// <summary>
		/// Needs savePath and UncompressedXmlKey from SaveUncompressedXmlToDataDirectory, plus the
		/// UnCompressedXmlDataSet that only a load with compression on assigns. The product-summary
		/// file reuses the key with its own prefix.
		/// </summary>
		public void SaveUncompressedXmlToDataDirectoryPostProcessing()
		{
			UnCompressedXmlDataSet.saveXML(savePath + UncompressedXmlKey);
			// save product summary
			SaveProductSummaryToDataDirectory(
				savePath + AppConfig.GetInstance().XmlDataLocations.Get("ProductSummaryAbbreviation") +
				UncompressedXmlKey);
			GetPanelDefinitionData();
			GetPETpreCutData();
		}


		public void SaveProductSummaryToDataDirectory(string filename)
		{
		}


		public void GetPanelDefinitionData()
		{
		}


		public void GetPETpreCutData()
		{
		}

		
		/// <summary>
		/// Registers a database manager keyed by the uid's text, then saves the uncompressed
		/// dataset's XML under that uid. Enum.Parse on the decimal text gives the NodeType with
		/// that numeric value, so 3 maps to whichever member equals 3.
		/// </summary>
		public void WriteJobDetail(int uid, int nodeTypeKey)
		{
 
			XmlToDatabase xtdb = new XmlToDatabase(UnCompressedXmlDataSet.XmlDataDoc);
			string connectionStr = "";



            DBPortal.GetInstance().AddDbMgr(uid.ToString(), connectionStr);
			xtdb.Uid = uid;
			xtdb.NodeType = (NodeType)Enum.Parse(typeof(NodeType), nodeTypeKey.ToString());

			xtdb.Save();
		}


		public IMPORT_TYPE DrawingImportType
		{
			get {return mImportType;}
			set	{mImportType = value;}
		}


		public string DrawingFilename
		{
			get {return mFilename;}
			set {mFilename = value;}
		}
	}
}
