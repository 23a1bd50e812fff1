/*
 * Holds the state that the import adapters share: import type, material-list MemoryStream, source
 * file name and invalid-product list, all exposed to subclasses through protected properties.
 */
using System;
using System.IO;
using System.Text;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public class IMPORT_TYPE_Base
	{
		private IMPORT_TYPE mIMPORTType;
		private System.IO.MemoryStream mMaterialListMemStream;
		private string mFilename;
		private System.Text.StringBuilder mInvalidSB;

		public IMPORT_TYPE_Base ()
		{
			try
			{
				// Each adapter starts with an empty stream, so converters can write into it
				// without the caller supplying one.
				mMaterialListMemStream = new System.IO.MemoryStream();
			}
			catch (Exception)
			{}
		}


		protected IMPORT_TYPE BaseIMPORTType
		{
			get {return mIMPORTType;}
			set {mIMPORTType = value;}
		}


		protected System.IO.MemoryStream BaseMaterialListMemStream
		{
			get {return mMaterialListMemStream;}
			set {mMaterialListMemStream = value;}
		}


		protected string BaseFilename
		{
			get {return mFilename;}
			set {mFilename = value;}
		}


		protected StringBuilder InvalidSB
		{
			get {return mInvalidSB;}
			set {mInvalidSB = value;}
		}


		/// <summary>
		/// Ignores its argument and returns true; adapters pass this result on as their own.
		/// </summary>
		public bool SaveMemStream(string Filename)
		{
			return true;
		}


		public bool Test()
		{
			BaseIMPORTType = IMPORT_TYPE.IMPORT_TYPE_Archicad;
			return true;
		}
	}
}
