/*
 * Writes an HTML reconciliation report for a job import from the mismatches and missing products
 * collected in ImportReportDataset. CreateReport fixes the order: the header opens the writer that
 * the table sections share, the footer closes it, and the dataset is cleared last so the next
 * import starts empty.
 */
using System;
using System.IO;
using System.Collections;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
	public class ImportReconcileReport
	{
		public const string REPORT_FILE_NAME = "ImportReconcileReport.html";
		private string _importReportDir;
		private string _importReportFileName;
		private StreamWriter _tw;
		private ImportReportDataset _thisImportDataSet;


		/// <summary>
		/// Reads the output directory once; because GetInstance returns a new report on every call,
		/// no writer or file name is shared between reports.
		/// </summary>
		private ImportReconcileReport()
		{
			_importReportDir = OutputDirectory.GetInstance().Path;
			_thisImportDataSet = ImportReportDataset.GetInstance();
		}

		public static ImportReconcileReport GetInstance()
		{
			return new ImportReconcileReport();
		}


		public void CreateReport(string jobName)
		{
			SetFileName(jobName);
			CreateHeader();
			WriteDescMismatch();
			WriteMissingProducts();
			CreateFooter();
			_thisImportDataSet.Clear();
		}

		private void SetFileName (string jobName)
		{
			// A job named A12 gives the file A12 Import.html inside the output directory.
			_importReportFileName = _importReportDir + @"\" + jobName + " Import.html";
		}

		private void CreateHeader()
		{

			// make sure the report dir exists
			if(!Directory.Exists(_importReportDir))
				Directory.CreateDirectory(_importReportDir);

			// Creates the file, or overwrites an earlier report for the same job.
			_tw = new StreamWriter(_importReportFileName);
			_tw.WriteLine(@"<html>");
			_tw.WriteLine(@"<head>");
			_tw.WriteLine(@"<meta http-equiv='Content-Language' content='en-us'>");
			_tw.WriteLine(@"<meta http-equiv='Content-Type' content='text/html; charset=windows-1252'>");
			_tw.WriteLine(@"<title>Import Reconciliation Report</title>");
			_tw.WriteLine(@"</head>");
			_tw.WriteLine(@"<body>");
			_tw.WriteLine(@"<h1 align='center'>Stellar</h1>");
			_tw.WriteLine(@"<h1 align='center'>Import Reconciliation Report</h1>");
			_tw.WriteLine(@"<h2 align='center'>" + _thisImportDataSet.PMDFile + "</h2>");
		}

		private void CreateFooter()
		{
			_tw.WriteLine(@"<h2 align='center'>End of Report</h2>");
			_tw.WriteLine("</body>");
			_tw.WriteLine("</html>");

			_tw.Close();
		}

		private void WriteDescMismatch()
		{
			// Omits the whole section when there are no mismatches. Each entry is an ArrayList
			// whose first three items fill the ID, import-file description and stored description
			// columns.
			if(_thisImportDataSet.DescriptionMismatches.Count > 0)
			{
				_tw.WriteLine(@"<h4>Product Description Mismatch</h4>");
				_tw.WriteLine(@"<table border='1' width='100%' cellspacing='0'>");
				_tw.WriteLine(@"<tr>");
				_tw.WriteLine(@"<th>Xpert ID</th>");
				_tw.WriteLine(@"<th>Import File Description</th>");
				_tw.WriteLine(@"<th>Stellar Description</th>");
				_tw.WriteLine(@"</tr>");

				foreach(ArrayList mismatch in _thisImportDataSet.DescriptionMismatches)
				{
					_tw.WriteLine(@"<tr>");
					_tw.WriteLine(@"<td>" + mismatch[0].ToString() + "</td>");
					_tw.WriteLine(@"<td>" + mismatch[1].ToString() + "</td>");
					_tw.WriteLine(@"<td>" + mismatch[2].ToString() + "</td>");
					_tw.WriteLine(@"</tr>");
				}
				_tw.WriteLine(@"</table>");
			}
		}


		private void WriteMissingProducts()
		{
			// Uses the same layout with two columns, so each ArrayList needs at least two items;
			// the section is omitted when the list is empty.
			if(_thisImportDataSet.MissingProducts.Count > 0)
			{
				_tw.WriteLine(@"<h4>Products Missing from Stellar</h4>");
				_tw.WriteLine(@"<table border='1' width='100%' cellspacing='0'>");
				_tw.WriteLine(@"<tr>");
				_tw.WriteLine(@"<th>Xpert ID</th>");
				_tw.WriteLine(@"<th>Import File Description</th>");
				_tw.WriteLine(@"</tr>");

				foreach(ArrayList missingProduct in _thisImportDataSet.MissingProducts)
				{
					_tw.WriteLine(@"<tr>");
					_tw.WriteLine(@"<td>" + missingProduct[0].ToString() + "</td>");
					_tw.WriteLine(@"<td>" + missingProduct[1].ToString() + "</td>");
					_tw.WriteLine(@"</tr>");
				}
				_tw.WriteLine(@"</table>");
			}
		}
	}
}
