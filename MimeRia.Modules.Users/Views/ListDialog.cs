/*
 * Lays out the add-user and add-group dialogs. Build puts the given grid above a bottom OK/Cancel
 * strip and wires OK to the caller's handler, and ChosenRows tells that handler which rows to
 * take.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;

namespace MimeRia.Modules.Users.Views
{
    /// <summary>The layout of the add-to dialogs: a grid to choose from over OK and Cancel.</summary>
    internal static class ListDialog
    {
        public static void Build(Form form, Control grid, EventHandler ok)
        {
            Button btOK = new Button { Text = "OK" };
            Button btCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
            Panel panel = new Panel { Dock = DockStyle.Bottom, Height = 36 };
            btOK.Location = new System.Drawing.Point(232, 6);
            btCancel.Location = new System.Drawing.Point(316, 6);
            // OK sets no DialogResult and only runs the caller's handler, so closing the form is
            // left to that handler.
            btOK.Click += ok;
            panel.Controls.Add(btOK);
            panel.Controls.Add(btCancel);
            form.Controls.Add(grid);
            // The grid is added before the bottom panel, so the panel takes its strip first and a
            // fill-docked grid does not run under it.
            form.Controls.Add(panel);
            form.ClientSize = new System.Drawing.Size(400, 300);
            form.StartPosition = FormStartPosition.CenterParent;
            form.FormBorderStyle = FormBorderStyle.FixedDialog;
            form.MinimizeBox = form.MaximizeBox = false;
            form.AcceptButton = btOK;
            form.CancelButton = btCancel;
        }

        /// <summary>The selected rows, else the active row.</summary>
        public static List<UltraGridRow> ChosenRows(UltraGrid grid)
        {
            List<UltraGridRow> rows = new List<UltraGridRow>();
            foreach (UltraGridRow row in grid.Rows)
                if (row.Selected)
                    rows.Add(row);
            // With nothing selected, the active row counts, so a single click then OK picks it.
            // With no active row either, the list is empty.
            if (rows.Count == 0 && grid.ActiveRow != null)
                rows.Add(grid.ActiveRow);
            return rows;
        }
    }
}
