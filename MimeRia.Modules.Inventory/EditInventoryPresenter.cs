/*
 * Presenter for the IEditInventory view, with only a close hook forwarding to the base CloseView.
 */
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.Inventory
{
    public class EditInventoryPresenter : bribeLioPresenterBase<IEditInventory>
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
