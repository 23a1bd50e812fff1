/*
 * Reads a comma-separated MLX text file line by line into one PMD object, and ConvertToPMD then
 * hands that object to PMDMLXExporter to write a file. Lines with more than three fields become
 * PMDItem rows. A row is merged into an earlier row when its length, plot label and product name
 * match. Shorter lines are checked only for the job name header. Each new row gets the next CADID,
 * a millimeter DecimalLength and a cuttability flag that may rewrite its XpertID. The pmd field
 * and the CADID counter last as long as the adapter, so repeated conversions on one instance add
 * to the same item list.
 */
using MimeRia.Infrastructure.Interface.BusinessEntities;
using System;
using System.IO;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Modules.Jobs.Helper;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;

namespace MimeRia.Modules.Jobs.Adapters
{
    /// <summary>
    /// MLX to PMD file Convertor
    /// </summary>
    public class MLXPMDAdapter
    {
        /// <summary>
        /// Built up by every read and replaced only through the PMD setter, so items and the job
        /// name carry over from earlier reads.
        /// </summary>
        PMD pmd = new PMD();
        /// <summary>
        /// PMD file content
        /// </summary>
        public PMD PMD
        {
            get { return pmd; }
            set { pmd = value; }
        }

        /// <summary>
        /// Header label that AddMasterItem cuts off, e.g. "Job Name: A12" gives "A12".
        /// </summary>
        private const string JobName = "Job Name:";

        /// <summary>
        /// Created fresh by each ConvertToPMD call and null until the first one.
        /// </summary>
        PMDMLXExporter exporter;

        /// <summary>
        /// Exporter used for the last conversion
        /// </summary>
        public PMDMLXExporter Exporter
        {
            get { return exporter; }
        }

        /// <summary>
        /// Read mlx file and prepare pmd object
        /// </summary>
        /// <param name="mlxFilePath"></param>
        /// <returns></returns>
        public PMD GetToPMDObject(string mlxFilePath)
        {
            // A missing file gives a null reader, and the PMD is returned as it stands.
            TextReader reader = GetMLXReader(mlxFilePath);
            if (reader != null)
            {
                string line = string.Empty;
                // The read loop is do-while, so the first pass runs even when the file is
                // empty. ReadLine then returns null, and that line is skipped.
                do
                {
                    line = reader.ReadLine();
                    if (line != null)
                    {
                        PopulatePMDObject(line);
                    }

                } while (reader.Peek() != -1);
                reader.Close();
            }
            return pmd;
        }

        /// <summary>
        /// Starts at 1 and only grows, so CADIDs are unique per adapter instance rather than per
        /// file.
        /// </summary>
        private int countCADID = 1;

        /// <summary>
        /// Convert mlx file content to Pmd file
        /// </summary>
        /// <param name="mlxFilePath"></param>
        /// <returns></returns>
        public string ConvertToPMD(string mlxFilePath)
        {
            exporter = new PMDMLXExporter();
            // Fills the pmd field; the return value is not needed here.
            GetToPMDObject(mlxFilePath);
            if (string.IsNullOrEmpty(pmd.PMDFileName))
            {
                // Trim strips any of the extension's characters from both ends of the file name,
                // e.g. "Job1.mlx" loses '.', 'm', 'l' and 'x' at the ends and gives "Job1", then
                // "Job1.PMD".
                pmd.PMDFileName = Path.GetFileName(mlxFilePath).Trim(Path.GetExtension(mlxFilePath).ToCharArray());
                pmd.PMDFileName = pmd.PMDFileName + ".PMD";
            }
            // The exporter takes the output path from PMDFileName and the format from FileType.
            return exporter.ExportToFile(PMD);
        }

        private bool PopulatePMDObject(string lineItem)
        {
            // Lines are split on commas only. A blank line gives one empty token and goes to
            // AddMasterItem, where it matches nothing.
            string[] lineTokens = lineItem.Split(",".ToCharArray());
            if (lineTokens.Length > 3)
            {
                // False means the row was merged into an existing item, so no new item is added.
                if (CheckForDuplicatePlotlabel(lineTokens))
                {
                    AddPMDItem(lineTokens);
                }
            }
            else
            {
                AddMasterItem(lineTokens);
            }
            return true;
        }

        private bool AddMasterItem(string[] items)
        {
            // Only the first job name is kept. The label is removed by its length, so it is
            // expected at the start of the field.
            if (items[0].Contains(JobName) && string.IsNullOrEmpty(pmd.JobName))
            {
                pmd.JobName = items[0].Substring(JobName.Length, items[0].Length - JobName.Length).Trim();
            }
            return true;
        }

        /// <summary>
        /// Builds one PMDItem from a data row and appends it. The length is parsed to inches and
        /// reformatted into a normalized foot-inch-sixteenths string. DecimalLength parses that
        /// formatted text back to inches and converts it to millimeters, so it carries the same
        /// rounding as Length.
        /// </summary>
        private PMDItem AddPMDItem(string[] items)
        {
            // Field order: 0 XpertID, 1 product name, 2 length with dashes replaced by spaces
            // before parsing, 3 quantity, optional 4 plot label. A non-integer quantity makes
            // Convert.ToInt32 throw.
            PMDItem item = new PMDItem
            {
                ProductName = items[1],
                XpertID = items[0].ToString(),
                Length = StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(items[2].Replace("-", " "), "")),
                Quantity = Convert.ToInt32(items[3]),
                CADID = countCADID++,
                PlotLabel = (items.Length < 5) ? StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(items[2].Replace("-", " "), "")) : items[4].Trim(),
                DecimalLength = (Convert.ToString(UnitConversion.GetInstance().Convert(Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(items[2].Replace("-", " "), "")), "")), UOM.inch.Name, UOM.millimeter.Name)))
            };
            // A present but blank fifth field falls back to the formatted length, just as a
            // missing one does.
            item.PlotLabel = item.PlotLabel.Trim().Length < 1 ? item.Length : item.PlotLabel;
            item.IsCuttable = IsCuttable(item);
            // Cuttable rows store XpertID less 10000, e.g. "12345" becomes "2345"; the exporter's
            // MLX writer adds 10000 back.
            item.XpertID = item.IsCuttable == "TRUE" ? Convert.ToString(Convert.ToInt32(item.XpertID) - 10000) : item.XpertID;
            pmd.Items.Add(item);
            return item;
        }

        /// <summary>
        /// Adds the row's quantity to an existing item with the same formatted length, plot label
        /// and product name. Without a fifth field, the row matches only items whose plot label
        /// still equals their own length. A fifth field is compared untrimmed. XpertID is not
        /// compared.
        /// </summary>
        private bool CheckForDuplicatePlotlabel(string[] items)
        {
            foreach (var item in pmd.Items)
            {
                if (item.Length == StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(items[2].Replace("-", " "), "")) && item.PlotLabel == (items.Length > 4 ? items[4] : item.Length) && item.ProductName == items[1])
                {
                    item.Quantity = item.Quantity + Convert.ToInt32(items[3]);
                    return false;
                }
            }
            return true;
        }

        private TextReader GetMLXReader(string mlxFilePath)
        {
            TextReader reader = null;
            if (File.Exists(mlxFilePath))
            {
                reader = File.OpenText(mlxFilePath);
            }
            return reader;
        }
        /// <summary>
        /// Cuttability
        /// </summary>
        /// <param name="item"></param>
        /// <returns></returns>
        private string IsCuttable(PMDItem item)
        {
            string productSeries = string.Empty;
            // Branches on the first three characters, so XpertID must have at least three. IDs
            // starting 000, 100 … 900 are non-cuttable and may be swapped for a product series
            // looked up by name. Other IDs are looked up after subtracting 10000. A result of "0"
            // strips the first character and an empty result leaves the ID unchanged; both return
            // "FALSE". Any other result returns "TRUE".
            switch (item.XpertID.Substring(0, 3))
            {
                case "000":
                case "100":
                case "200":
                case "300":
                case "400":
                case "500":
                case "600":
                case "700":
                case "800":
                case "900":
                    productSeries = EntityHelper.GetProductSeriesForNonCuttable(item.ProductName, false);
                    item.XpertID = (productSeries.Length > 0) ? productSeries : item.XpertID;
                    return "FALSE";
                default:
                    // Convert.ToInt32 throws here if the ID is not numeric.
                    string IsTJProduct = EntityHelper.IsTJProduct(Convert.ToString(Convert.ToInt32(item.XpertID) - 10000));
                    if (string.Equals(IsTJProduct, "0"))
                    {
                        item.XpertID = item.XpertID.Substring(1);
                        return "FALSE";
                    }
                    if (string.IsNullOrEmpty(IsTJProduct))
                    {
                        return "FALSE";
                    }
                    break;
            }

            return "TRUE";
        }
    }
}
