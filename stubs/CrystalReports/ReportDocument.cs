// Plain stand-in for the Crystal Reports engine's ReportDocument: holds the data tables and prints them as rows.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class PrintOptions
    {
        public string PrinterName { get; set; }
        public PaperOrientation PaperOrientation { get; set; }
        public PrinterDuplex PrinterDuplex { get; set; }
        public Shared.PaperSize PaperSize { get; set; }
    }

    /// <summary>Report classes derive from it and add their subreports in their constructor.</summary>
    public class ReportDocument
    {
        private readonly List<DataTable> tables = new List<DataTable>();

        public PrintOptions PrintOptions { get; } = new PrintOptions();

        public List<ReportDocument> Subreports { get; } = new List<ReportDocument>();

        /// <summary>This report's tables, then those of its subreports.</summary>
        internal IEnumerable<DataTable> Tables => tables.Concat(Subreports.SelectMany(s => s.Tables));

        /// <summary>
        /// The given tables replace any earlier ones and are shown as they are, whereas Crystal
        /// binds them to the tables the report was designed with.
        /// </summary>
        public void SetDataSource(DataSet dataSet)
        {
            tables.Clear();
            tables.AddRange(dataSet.Tables.Cast<DataTable>());
        }

        public void SetDataSource(DataTable dataTable)
        {
            tables.Clear();
            tables.Add(dataTable);
        }

        /// <summary>Pages run from 1; zero for both bounds prints every page.</summary>
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            // Unlike Crystal, which prints the designed report layout, this stub prints each table
            // as its name, a row of column names, one line per data row and a blank line, with
            // cells spread evenly across the page width.
            List<string[]> lines = new List<string[]>();
            foreach (DataTable t in Tables)
            {
                lines.Add(new[] { t.TableName });
                lines.Add(t.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToArray());
                lines.AddRange(t.Rows.Cast<DataRow>().Select(r => r.ItemArray.Select(v => Convert.ToString(v)).ToArray()));
                lines.Add(new string[0]);
            }
            using (PrintDocument doc = new PrintDocument())
            using (Font font = new Font(FontFamily.GenericSansSerif, 22f, GraphicsUnit.Pixel))
            {
                PrinterSettings settings = doc.PrinterSettings;
                if (!string.IsNullOrEmpty(PrintOptions.PrinterName))
                    settings.PrinterName = PrintOptions.PrinterName;
                settings.Copies = (short)nCopies;
                settings.Collate = collated;
                if (PrintOptions.PrinterDuplex != PrinterDuplex.Default)
                    settings.Duplex = (Duplex)PrintOptions.PrinterDuplex;
                doc.DefaultPageSettings.Landscape = PrintOptions.PaperOrientation == PaperOrientation.Landscape;
                foreach (System.Drawing.Printing.PaperSize size in settings.PaperSizes)
                    if ("Paper" + size.PaperName == PrintOptions.PaperSize.ToString())
                        doc.DefaultPageSettings.PaperSize = size;

                int line = 0, page = 0;
                doc.PrintPage += (sender, e) =>
                {
                    Rectangle area = e.MarginBounds;
                    // Each page is drawn in pixels on a 200 dpi bitmap (2 pixels to the margins' 1/100
                    // inch) and printed as an image: Mono's print surface misplaces and clips text.
                    using (Bitmap bitmap = new Bitmap(area.Width * 2, area.Height * 2))
                    {
                        using (Graphics g = Graphics.FromImage(bitmap))
                        {
                            g.Clear(Color.White);
                            float height = font.GetHeight(g);
                            int perPage = Math.Max(1, (int)(bitmap.Height / height));
                            // Pages before the first one asked for are laid out but not drawn.
                            for (page++; startPageN > 0 && page < startPageN; page++)
                                line += perPage;
                            for (int i = 0; i < perPage && line < lines.Count; i++, line++)
                            {
                                string[] cells = lines[line];
                                float width = bitmap.Width / (float)Math.Max(1, cells.Length);
                                for (int c = 0; c < cells.Length; c++)
                                    g.DrawString(cells[c], font, Brushes.Black, new RectangleF(c * width, i * height, cells.Length == 1 ? bitmap.Width : width, height));
                            }
                        }
                        e.Graphics.DrawImage(bitmap, area);
                    }
                    e.HasMorePages = line < lines.Count && (endPageN <= 0 || page < endPageN);
                };
                doc.Print();
            }
        }

        public void Close()
        {
            tables.Clear();
            foreach (ReportDocument subreport in Subreports)
                subreport.Close();
        }
    }
}
