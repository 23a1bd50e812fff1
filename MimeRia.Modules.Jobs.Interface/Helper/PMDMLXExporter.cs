/*
 * Writes a PMD object to a text file, either as a pipe-separated PMD file or as an MLX file,
 * chosen by its FileType. Each export opens a writer on the target path, writes all items and
 * closes it. Every write method shares the writer field, so they only work between CreateFile and
 * CleanUpFileObject. Output columns come from application settings and are read from each item by
 * property name. The PMD path renames repeated plot labels before writing. The MLX path converts
 * lengths to feet and restores the XpertID offset that the importer removed.
 */
using System;
using System.IO;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;

namespace MimeRia.Modules.Jobs.Helper
{
    /// <summary>
    /// Export to PMD or MLX file
    /// </summary>
    public class PMDMLXExporter
    {
        /// <summary>
        /// Default target is TempPMDFile.pmd in the application directory. Any export whose PMD has
        /// a file name replaces it.
        /// </summary>
        private string pmdFilePath = bribeLioUtility.GetApplicationDirectory() + "\\" + pmdFileName;
        private const string pmdFileName = "TempPMDFile.pmd";
        TextWriter writer;
        /// <summary>
        /// Static, so all exporter instances share this suffix counter; CreatePMDFile resets it to
        /// 1 after each item.
        /// </summary>
        private static int intCounter = 1;
        private const double dblValue = 0.003281;
      
        /// <summary>
        /// Pmd File Path to which it's exported
        /// </summary>
        public string PMDFilePath
        {
            get { return pmdFilePath; }
            set { pmdFilePath = value; }
        }

        /// <summary>
        /// Export PmdObject to Pmd file
        /// </summary>
        /// <param name="pmdObject"></param>
        /// <param name="filePath"></param>
        /// <returns></returns>
        public string ExportToFile(PMD pmdObject, string filePath)
        {
            // Takes effect only when the PMD has no file name; otherwise the overload below
            // replaces it with a path in the application directory.
            pmdFilePath = filePath;
            return ExportToFile(pmdObject);
        }
       
        /// <summary>
        /// Export to pmd file
        /// </summary>
        /// <param name="pmdObject"></param>
        /// <returns></returns>
        public string ExportToFile(PMD pmdObject)
        {
            if (!string.IsNullOrEmpty(pmdObject.PMDFileName))
            {
                pmdFilePath = bribeLioUtility.GetApplicationDirectory() + "\\" + pmdObject.PMDFileName;
            }
            // File.CreateText overwrites any existing file at the path. A FileType other than PMD
            // or MLX leaves the file empty.
            CreateFile();
            switch (pmdObject.FileType)
            {
                case FileType.PMD:
                    CreatePMDFile(pmdObject);
                    break;
                case FileType.MLX:
                    CreateMLXFile(pmdObject);
                    break;
                default:
                    break;
            }
            CleanUpFileObject();
            return PMDFilePath;
        }
        private void CreatePMDFile(PMD pmdObject)
        {
            // All labels are made unique before any line is written, so every item line carries
            // its final label.
            foreach (PMDItem item in pmdObject.Items)
            {
                GenerateUniquePlotlabel(item, pmdObject);
                // Resetting after each item restarts the suffixes at _1 for each group of matching
                // labels.
                intCounter = 1;
            }
            foreach (PMDItem item in pmdObject.Items)
            {
                WriteToStream(item, pmdObject);
            }
        }
        private void CreateMLXFile(PMD pmdObject)
        {
            //// create header
            CreateMLXHeader(pmdObject);
            double lengthInInch;
            foreach (PMDItem item in pmdObject.Items)
            {
                // For items from MLXPMDAdapter, DecimalLength holds millimeters. It is converted
                // to feet, rounded to four places and written back into the item's Length, e.g.
                // 1000 mm gives 3.2808.
                lengthInInch = Convert.ToDouble(item.DecimalLength);
                item.Length = Math.Round(Convert.ToDecimal(UnitConversion.GetInstance().Convert(lengthInInch, UOM.millimeter.Name.ToString(), UOM.feet.Name.ToString())), 4).ToString();
                WriteToStream(item, pmdObject);
            }
            // Closing marker; on import it is a short line that yields no item.
            writer.WriteLine("EOF");          
        }
        private void CreateMLXHeader(PMD pmdObject)
        {
            // MLXPMDAdapter reads the job name back from this line. The other header lines and the
            // blank lines have three or fewer comma fields and yield no items.
            writer.WriteLine("Job Name: " + pmdObject.JobName);
            writer.WriteLine("Level Name: " + "Level");
            writer.WriteLine("Operator Name: " + "Stellar");
            writer.WriteLine("TJ-Xpert version Code: 6.4");
            writer.WriteLine("File Format Version: 6.4");
            // Current time in the current culture's default format.
            writer.WriteLine("Date: " + DateTime.Now.ToString());
            writer.WriteLine();
            writer.WriteLine();
        }
        private bool CreateFile()
        {
            writer = File.CreateText(PMDFilePath);
            return true;
        }
        /// <summary>
        /// clean up file object
        /// </summary>
        /// <returns></returns>
        private bool CleanUpFileObject()
        {
            writer.Close();
            writer.Dispose();
            return true;
        }
        /// <summary>
        /// clean up file path
        /// </summary>
        /// <returns></returns>
        public bool CleanUpFile()
        {
            // Deletes whichever file PMDFilePath names at the moment, which after an export is the
            // last file written.
            if (File.Exists(PMDFilePath))
            {
                File.Delete(PMDFilePath);
            }
            return true;
        }
        /// <summary>
        /// write to streamwriter
        /// </summary>
        /// <param name="item"></param>
        /// <param name="pmdObject"></param>
        /// <returns></returns>
        private bool WriteToStream(PMDItem item, PMD pmdObject)
        {
            try
            {
                switch (pmdObject.FileType)
                {
                    case FileType.PMD:
                        WritePMDLineItem(item);
                        WriteCutOperations(item.CutOperations, item);
                        WriteMarkOperations(item.MarkOperations, item);
                        break;
                    case FileType.MLX:
                        WriteMLXLineItem(item);
                        break;
                    default:
                        break;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return true;
        }
        private void WritePMDLineItem(PMDItem item)
        {
            string line = string.Empty;
            // The setting lists PMDItem property names separated by '|'. TrimEnd removes every
            // trailing pipe, so empty values at the end of the line drop out too.
            string[] columns = bribeLioUtility.GetAppSettings().MaterialListItemColumns.Split("|".ToCharArray());
            line = GenerateLine(columns, item);
            writer.WriteLine(line.TrimEnd("|".ToCharArray()));
        }
        private void WriteMLXLineItem(PMDItem item)
        {
            string line = string.Empty;
            string[] columns = bribeLioUtility.GetAppSettings().__MLXColumns.Split("|".ToCharArray());
            string IsTJProduct = EntityHelper.IsTJProduct(item.XpertID);

            // These checks compare "False" and "True", while the importer sets "FALSE" and "TRUE".
            // Matching ignores case.
            if (!string.IsNullOrEmpty(IsTJProduct) && string.Equals(item.IsCuttable, "False", StringComparison.OrdinalIgnoreCase))
            {
                // A non-cuttable item whose lookup returns a value gets 10000 added.
                item.XpertID = Convert.ToString(Convert.ToInt32(item.XpertID) + 10000);
            }
            else if (string.IsNullOrEmpty(IsTJProduct))
            {
                // With no lookup result, the ID becomes the product series for the product name.
                item.XpertID = EntityHelper.GetProductSeriesForNonCuttable(item.ProductName, true);
            }

            // Cuttable items get 10000 added back, undoing MLXPMDAdapter's subtraction, e.g.
            // "2345" returns to "12345". A non-numeric ID makes Convert.ToInt32 throw.
            item.XpertID = string.Equals(item.IsCuttable, "True", StringComparison.OrdinalIgnoreCase) ? Convert.ToString(Convert.ToInt32(item.XpertID) + 10000) : item.XpertID;
            line = GenerateLine(columns, item);
            // Every trailing comma is removed, so empty trailing values drop out.
            writer.WriteLine(line.TrimEnd(",".ToCharArray()));
        }
        private void WriteMarkOperations(MarkoperationCollection markOperations, PMDItem item)
        {
            if (markOperations != null)
            {
                string line;
                foreach (var mark in markOperations)
                {
                    // Mark lines use record type 3 and key the item by plan, floor and CADID.
                    // Unlike item lines, they keep their trailing pipe.
                    line = item.PlanName + "|" + item.Floor + "|" + item.CADID + "|3|"
                        + mark.MarkType + "|";
                    // ToUpper makes type matching case-insensitive, while the type is written as
                    // given.
                    switch (mark.MarkType.ToUpper())
                    {
                        case "DM":
                        case "SM":
                            line = line + mark.X1 + "|" + mark.X2 + "|";
                            break;
                        case "IL":
                            line = line + mark.Label + "|" + mark.X1 + "|" + mark.Justification + "|";
                            break;
                        default:
                            line = line + mark.Label + "|" + mark.X1 + "|" + mark.X2 + "|";
                            break;
                    }
                    writer.WriteLine(line);
                }
            }
        }
        private void WriteCutOperations(CutoperationCollection cutOperations, PMDItem item)
        {
            if (cutOperations != null)
            {
                string line;
                foreach (var cut in cutOperations)
                {
                    // Cut lines use record type 2; an unknown cut type writes only this prefix.
                    line = item.PlanName + "|" + item.Floor + "|" + item.CADID + "|2|"
                        + cut.CutType + "|";
                    switch (cut.CutType.ToUpper())
                    {
                        case "RE":
                        case "LE":
                            line = line + cut.X + "|" + cut.Y + "|" + cut.Angle + "|"
                                + cut.Bevel + "|";
                            break;
                        case "RND":
                            line = line + cut.X + "|" + cut.Y + "|" + cut.Diameter + "|";
                            break;
                        case "RECT":
                        case "OVAL":
                            line = line + cut.X + "|" + cut.Y + "|" + cut.Length + "|" + cut.Width + "|";
                            break;
                        default:
                            break;
                    }
                    writer.WriteLine(line);
                }
            }
        }
        /// <summary>
        /// Generate file format as per columns
        /// </summary>
        /// <param name="columns"></param>
        /// <param name="item"></param>
        /// <returns></returns>
        private string GenerateLine(string[] columns, object item)
        {
            string line = string.Empty;
            // Every value, including the last, is followed by a separator that the callers trim.
            for (int i = 0; i <= columns.Length - 1; i++)
            {
                object value = bribeLioReflectionHelper.GetPropertyValue(item, columns[i]);
                // With more than five columns values are joined by pipes, otherwise by commas. A
                // null value is written as empty.
                if (columns.Length > 5)
                {
                    // The separator depends on the column count, not the file type. PMD column
                    // lists therefore need more than five entries and MLX lists at most five, or
                    // the callers' trims leave a trailing separator.
                    line = line + Convert.ToString(value) + "|";

                }
                else
                {
                    line = line + Convert.ToString(value) + ",";
                }
            }
            return line;
        }

        private void GenerateUniquePlotlabel(PMDItem item, PMD pmdObject)
        {          
            // Gathers items sharing this item's plot label, then narrows them to the same product
            // name.
            PMDItemList items = pmdObject.Items.FindBy("PlotLabel", item.PlotLabel) as PMDItemList;
            items = items.FindBy("ProductName", item.ProductName) as PMDItemList;
            if (items != null && items.Count > 1)
            {
                for (int i = 0; i <= items.Count - 1; i++)
                {
                    // The first match keeps its label and later ones get _1, _2 and so on, e.g.
                    // three items labeled "A" become "A", "A_1", "A_2".
                    if (i > 0)
                    {
                        items[i].PlotLabel = items[i].PlotLabel  + "_" + intCounter.ToString();                          
                        intCounter++;
                    }
                }
            }
        }       
    }
}
