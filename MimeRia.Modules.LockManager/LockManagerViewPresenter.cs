/*
 * Shows a lock manager dialog. A command handler loads lock entries from the persistence service
 * into the view and then opens the dialog. The refresh and delete handlers reload the same table
 * after they run, so the view's table matches the store after each action. The container sets both
 * services through the property setters.
 */
using System;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using Microsoft.Practices.CompositeUI.Commands;
using JalriTo;
using System.Data;
using MimeRia.Modules.LockManager.Services;
using MimeRia.Infrastructure.Interface.Constants;
using System.Windows.Forms;


namespace MimeRia.Modules.LockManager
{
    public class LockManagerViewPresenter : bribeLioPresenterBase<ILockManagerView>
    {
        /// <summary>
        /// Backing field for PersistenceService. It must be injected before any handler runs,
        /// because BindData and DeleteData use it directly.
        /// </summary>
        private LockManagerPersistenceService lp;

        [ServiceDependency]
        public LockManagerPersistenceService PersistenceService
        {
            get
            {
                return this.lp;
            }
            set
            {
                lp = value;
            }
        }

        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {

            base.CloseView();
        }

        private IiLevelMessageBoxService messageBoxService;
        [ServiceDependency]
        public IiLevelMessageBoxService MessageBoxService
        {
            get
            {
                return messageBoxService;
            }
            set
            {
                messageBoxService = value;
            }
        }

        [CommandHandler("LockManager")]
        public void ShowLockManager(object sender, EventArgs e)
        {
            // Binding first means the view already holds the entries when the dialog opens.
            BindData();

            bribeLioWorkItem.ShowDialog("LockManagerView");
        }

        public void RefreshData(object sender, EventArgs e)
        {
            BindData();
        }

        public void DeleteData(object sender, LockIDEventArgs e)
        {
            // An empty selection skips the confirmation, but the delete call still runs with the
            // empty list.
            if (e.LockIDs.Count > 0)
            {
                if (messageBoxService.ShowDialog("Are you sure you want to delete the selected lock(s)?", DisplayOption.YesNo, "Lock Manager") == DialogResult.Cancel)
                {
                    return;
                }
            }

            lp.DeleteLockEntry(e.LockIDs);

            BindData();
        }


        private void BindData()
        {
            // The table is fetched fresh on every call, and the presenter keeps no copy.
            DataTable dt = lp.GetLockEntry();

            View.BindDataSource(dt);
        }


    }
    public interface ILockManagerView
    {
        void BindDataSource(DataTable dt);

        event EventHandler RefreshData;

        event EventHandler<Services.LockIDEventArgs> DeleteData;
    }
}
