using System;
using Infragistics.Win.UltraWinGrid;

namespace MimeRia.Modules.Users.Views
{
    public partial class FrmUserManager
    {
        // A new selection or click in the user grid moves the active user, so the delete state is worked out again.
        private void UserGrid_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            UpdateUserMenuStates();
        }

        private void FrmUserManager_Click(object sender, EventArgs e)
        {
            UpdateUserMenuStates();
        }
    }
}
