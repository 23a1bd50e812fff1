/*
 * Shows permission groups in a grid where several rows can be picked at once, so the add-group
 * dialog can read the picks back. The owner sets GroupCollection and then calls PopulateData,
 * which builds a new table from it each time. The dialog matches each chosen row to a group by the
 * name in its first cell.
 */
using System.Collections;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Users.Views
{
    /// <summary>Grid of permission groups; the group name is the first cell of each row.</summary>
    public class CntrlGroupDetailsGrid : bribeLioUserControlBase
    {
        public UltraGrid GrdAddGroup = new UltraGrid { Dock = DockStyle.Fill, Name = "GrdAddGroup" };

        public CntrlGroupDetailsGrid()
        {
            // Extended selection with row-select clicks lets several groups be chosen at once, and
            // ListDialog.ChosenRows then reads them.
            GrdAddGroup.DisplayLayout.Override.SelectTypeRow = SelectType.Extended;
            GrdAddGroup.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect;
            Controls.Add(GrdAddGroup);
        }

        public UltraGrid GroupGrid
        {
            get { return GrdAddGroup; }
        }

        public PermissionGroupCollection GroupCollection { get; set; }

        public ArrayList TypeFilterList { get; set; }

        public override void PopulateData()
        {
            DataTable table = new DataTable("PermissionGroup");
            table.Columns.AddRange(new[] { new DataColumn("PermissionGroupName"), new DataColumn("PermissionGroupDescription") });
            // A null GroupCollection gives an empty grid rather than an exception.
            foreach (PermissionGroup group in GroupCollection ?? new PermissionGroupCollection())
                table.Rows.Add(group.PermissionGroupName, group.PermissionGroupDescription);
            GrdAddGroup.DataSource = table;
            GrdAddGroup.DisplayLayout.Bands[0].Columns["PermissionGroupName"].Header.Caption = "Group Name";
            GrdAddGroup.DisplayLayout.Bands[0].Columns["PermissionGroupDescription"].Header.Caption = "Description";
        }
    }
}
