/*
 * Creates an import adapter by reflection, deriving the class name from the import type, so each
 * IMPORT_TYPE value maps to the same-named class in this namespace.
 */
using System;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public class IMPORT_TYPE_Factory
	{
		internal IMPORT_TYPE_Interface IMPORT;

		#region creation
		private IMPORT_TYPE_Factory() {}
		
		public static IMPORT_TYPE_Factory GetInstance()
		{
			return new IMPORT_TYPE_Factory();
		}
		#endregion
		

		//*******************************************

		public IMPORT_TYPE_Interface Build(IMPORT_TYPE IMPORTType)
		{

			string className = null;
			try
			{
				// If IMPORTType.ToString() yields IMPORT_TYPE_Optiframe, the name becomes
				// MimeRia.Modules.Jobs.Helper.JobImporting.IMPORT_TYPE_Optiframe. An unknown name
				// makes Type.GetType return null and CreateInstance throw, so Build returns the
				// IMPORT field unchanged, which is null on a fresh factory.
				className = this.GetType().Namespace.ToString() + "." + IMPORTType.ToString();
				IMPORT = (IMPORT_TYPE_Interface)Activator.CreateInstance(Type.GetType(className), null);
			}
			catch (Exception)
			{
			}
			if (IMPORT != null)
				IMPORT.IMPORTType (IMPORTType);
			return IMPORT;
		}



		public void Test()
		{
			// Builds and discards an adapter for every import type, exercising the name-to-class
			// mapping.
			System.Collections.IEnumerator ienumImportList = IMPORT_TYPE.Elements();

			while (ienumImportList.MoveNext())
			{
				IMPORT_TYPE e = (IMPORT_TYPE)ienumImportList.Current;
				new IMPORT_TYPE_Factory().Build(e);
			}
		}
	}
}
