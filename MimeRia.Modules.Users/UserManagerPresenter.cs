/*
 * Presents a view typed as IUserManager, leaving readiness handling to the base presenter and
 * closing the view when asked.
 */
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.Users;

namespace MimeRia.Modules.Users
{
    public class UserManagerPresenter : bribeLioPresenterBase<IUserManager>
    {
        #region Life Cycle

        /// <summary>
        /// Adds nothing beyond the inherited readiness handling.
        /// </summary>
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        #endregion

        #region Handle GUI Methods

        public void OnCloseView()
        {
            CloseView();
        }

        #endregion

        
    }
}
