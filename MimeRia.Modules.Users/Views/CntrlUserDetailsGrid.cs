/*
 * Lists users in a grid where several rows can be picked at once, and rebuilds the table from
 * UserCollection each time PopulateData is called. The add-user dialog and the group dialog's
 * member tab both identify chosen rows by the user name in the first cell.
 */
using System.Collections;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Users.Views
{
    /// <summary>Grid of users; the user name is the first cell of each row.</summary>
    public class CntrlUserDetailsGrid : bribeLioUserControlBase
    {
        public UltraGrid UserGrid = new UltraGrid { Dock = DockStyle.Fill, Name = "UserGrid" };

        public CntrlUserDetailsGrid()
        {
            UserGrid.DisplayLayout.Override.SelectTypeRow = SelectType.Extended;
            UserGrid.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect;
            Controls.Add(UserGrid);
        }

        public UserCollection UserCollection { get; set; }

        public ArrayList TypeFilterList { get; set; }

        public override void PopulateData()
        {
            DataTable table = new DataTable("User");
            // UserName must stay the first column, because callers find users through
            // row.Cells[0].
            table.Columns.AddRange(new[] { new DataColumn("UserName"), new DataColumn("DisplayName"), new DataColumn("FirstName"), new DataColumn("LastName"), new DataColumn("IsActive", typeof(bool)) });
            // A null UserCollection yields an empty grid.
            foreach (User user in UserCollection ?? new UserCollection())
                table.Rows.Add(user.UserName, user.DisplayName, user.FirstName, user.LastName, user.IsActive);
            UserGrid.DataSource = table;
            UserGrid.DisplayLayout.Bands[0].Columns["UserName"].Header.Caption = "User Name";
            UserGrid.DisplayLayout.Bands[0].Columns["DisplayName"].Header.Caption = "Display Name";
        }
    }
}
