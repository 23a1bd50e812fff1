// Plain stand-in for the Crystal Reports WinForms viewer: shows the report's data tables in a grid.
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    /// <summary>
    /// Children, in order: the grid, a splitter, the group tree (one node a table) and the toolbar,
    /// whose last item is "Close Report".
    /// </summary>
    public class CrystalReportViewer : UserControl
    {
        private readonly DataGridView grid = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false };
        private readonly Splitter splitter = new Splitter { Dock = DockStyle.Left };
        private readonly TreeView tree = new TreeView { Dock = DockStyle.Left, Width = 180, HideSelection = false };
        private readonly ToolStrip toolStrip = new ToolStrip();
        private readonly ToolStripComboBox tableBox = new ToolStripComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 200 };
        private readonly ToolStripButton refreshButton, groupTreeButton, closeButton;
        private object reportSource;
        private bool displayGroupTree = true;

        public CrystalReportViewer()
        {
            refreshButton = new ToolStripButton("Refresh", null, (s, e) => ReportSource = reportSource);
            groupTreeButton = new ToolStripButton("Group Tree", null, (s, e) => DisplayGroupTree = !DisplayGroupTree);
            closeButton = new ToolStripButton("Close Report", null, (s, e) => ReportSource = null);
            toolStrip.Items.AddRange(new ToolStripItem[] { tableBox, refreshButton, groupTreeButton, closeButton });
            tableBox.SelectedIndexChanged += (s, e) => grid.DataSource = tableBox.SelectedItem;
            tree.AfterSelect += (s, e) => tableBox.SelectedItem = e.Node.Tag;
            Controls.AddRange(new Control[] { grid, splitter, tree, toolStrip });
        }

        /// <summary>
        /// These three are stored but change nothing here, while the Crystal viewer uses them to
        /// pick the view, draw the page edge and allow drill-down.
        /// </summary>
        public int ActiveViewIndex { get; set; }

        public bool DisplayBackgroundEdge { get; set; }

        public bool EnableDrillDown { get; set; }

        public bool DisplayGroupTree
        {
            get { return displayGroupTree; }
            set { tree.Visible = splitter.Visible = displayGroupTree = value; }
        }

        public bool ShowGroupTreeButton { get { return groupTreeButton.Available; } set { groupTreeButton.Available = value; } }

        public bool ShowRefreshButton { get { return refreshButton.Available; } set { refreshButton.Available = value; } }

        public bool ShowCloseButton { get { return closeButton.Available; } set { closeButton.Available = value; } }

        /// <summary>A ReportDocument, or null to show nothing.</summary>
        public object ReportSource
        {
            get { return reportSource; }
            set
            {
                reportSource = value;
                DataTable[] tables = (value as ReportDocument)?.Tables.ToArray() ?? new DataTable[0];
                tree.Nodes.Clear();
                tree.Nodes.AddRange(tables.Select(t => new TreeNode(t.TableName) { Tag = t }).ToArray());
                tableBox.Items.Clear();
                tableBox.Items.AddRange(tables);
                grid.DataSource = null;
                if (tables.Length > 0)
                    tableBox.SelectedIndex = 0;
            }
        }

        /// <summary>1 fits the page width, 2 the whole page; larger values are a percentage.</summary>
        public void Zoom(int zoomLevel)
        {
            // Zoom here only resizes grid columns and scales the font, not a report page: 1 and 2
            // both give Fill columns at full size, while 150 gives autosized columns and a font
            // 1.5 times as large.
            grid.AutoSizeColumnsMode = zoomLevel > 2 ? DataGridViewAutoSizeColumnsMode.AllCells : DataGridViewAutoSizeColumnsMode.Fill;
            grid.Font = new Font(Font.FontFamily, Font.Size * (zoomLevel > 2 ? zoomLevel : 100) / 100f);
        }
    }
}
