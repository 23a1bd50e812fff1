/*
 * Shows the four rights of each role in an editable grid and writes the edits back into the same
 * role objects. PopulateData builds a fresh table from Roles, or from GroupRoles when Roles is
 * null, and adds a Full Control column worked out from the other four. PopulateEntity must run
 * after it, because it reads that shared table and matches rows to roles by position.
 */
using System.Collections;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Users.Views
{
    /// <summary>Grid of the rights per role, of a user (Roles) or else of a group (GroupRoles).</summary>
    public class CntrlPermissions : bribeLioUserControlBase
    {
        /// <summary>
        /// These strings are also the names PopulateEntity reads from each row. The first one is
        /// not a stored right.
        /// </summary>
        private static readonly string[] Rights = { "Full Control", "Read", "Create", "Update", "Delete" };
        public UltraGrid ultraGrid1 = new UltraGrid { Dock = DockStyle.Fill, Name = "ultraGrid1" };
        private DataTable table;

        public CntrlPermissions()
        {
            Controls.Add(ultraGrid1);
        }

        public UserRoleCollection Roles { get; set; }

        public PermissionGroupRoleCollection GroupRoles { get; set; }

        public ArrayList TypeFilterList { get; set; }

        public override void PopulateData()
        {
            table = new DataTable("Permissions");
            table.Columns.Add("Permission");
            foreach (string right in Rights)
                table.Columns.Add(right, typeof(bool));
            if (Roles != null)
                foreach (UserRole r in Roles)
                    AddRow(r.RoleName, r.CanRead, r.CanCreate, r.CanUpdate, r.CanDelete);
            else if (GroupRoles != null)
                foreach (PermissionGroupRole r in GroupRoles)
                    AddRow(r.RoleName, r.CanRead, r.CanCreate, r.CanUpdate, r.CanDelete);
            ultraGrid1.DataSource = table;
            // Only the role name column is locked; all five right columns stay editable.
            ultraGrid1.DisplayLayout.Bands[0].Columns["Permission"].CellActivation = Activation.NoEdit;
        }

        private void AddRow(string role, bool read, bool create, bool update, bool delete)
        {
            // Full Control is ticked only when all four rights are. For example, read, create and
            // update true with delete false gives false.
            table.Rows.Add(role, read && create && update && delete, read, create, update, delete);
        }

        /// <summary>Reads the grid back into the roles; Full Control gives all four rights.</summary>
        public void PopulateEntity()
        {
            if (table == null)
                return;
            // Commits any cell still being edited, so its value is in the table before it is read.
            ultraGrid1.UpdateData();
            IList roles = (IList)Roles ?? GroupRoles;
            // Row i belongs to role i because both were built in the same order. The loop stops at
            // the shorter of the two.
            for (int i = 0; roles != null && i < roles.Count && i < table.Rows.Count; i++)
            {
                DataRow row = table.Rows[i];
                bool full = (bool)row["Full Control"];
                // A ticked Full Control sets all four rights even when their own boxes are clear.
                // Unticking it alone clears nothing.
                SetRights(roles[i], full || (bool)row["Read"], full || (bool)row["Create"], full || (bool)row["Update"], full || (bool)row["Delete"]);
            }
        }

        private static void SetRights(object role, bool read, bool create, bool update, bool delete)
        {
            UserRole u = role as UserRole;
            if (u != null)
            {
                u.CanRead = read; u.CanCreate = create; u.CanUpdate = update; u.CanDelete = delete;
                return;
            }
            PermissionGroupRole g = (PermissionGroupRole)role;
            g.CanRead = read; g.CanCreate = create; g.CanUpdate = update; g.CanDelete = delete;
        }
    }
}
