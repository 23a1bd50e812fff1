/*
 * Presenter for the IChooseColumns view; it adds only a close hook that calls the base CloseView.
 */
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.Inventory
{
    public class ChooseColumnsPresenter : bribeLioPresenterBase<IChooseColumns>
    {
        public override void OnViewReady()
        {
            base.OnViewReady();
        }
        public void OnCloseView()
        {
            this.CloseView();
        }
    }
}
