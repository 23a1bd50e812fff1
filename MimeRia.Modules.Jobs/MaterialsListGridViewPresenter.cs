/*
 * Binds an IMaterialsListGridView to bribeLioPresenterBase without adding behaviour, passing view
 * readiness and close requests straight to the inherited members.
 */
using KeyEventArgs = System.Windows.Forms.KeyEventArgs;
using System.Windows.Forms;

using State = Microsoft.Practices.CompositeUI.State;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinTabbedMdi;

using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.Jobs
{
    public class MaterialsListGridViewPresenter : bribeLioPresenterBase<IMaterialsListGridView>
    {
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        /// <summary>
        /// Does no checks and keeps no state of its own before it forwards to CloseView.
        /// </summary>
        public void OnCloseView()
        {
            CloseView();
        }
    }
}
