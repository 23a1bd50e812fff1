using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.Jobs.Interface;
using Microsoft.Practices.CompositeUI;

namespace MimeRia.Modules.Jobs
{
    /// <summary>
    /// Presenter bound to the product detail grid view. Handles close view and ready initialization.
    /// </summary>
    public class ProductDetailGridViewPresenter : bribeLioPresenterBase<IProductDetailGridView>
    {
        /// <summary>
        /// Called when the associated view is ready. Initializes the base presenter state.
        /// </summary>
        public override void OnViewReady()
        {
            // Only forwards to the base; anything this presenter must set up once the grid view is
            // ready would go after this call.
            base.OnViewReady();
        }

        /// <summary>
        /// Invoked when the view requests to be closed; delegates to the base close implementation.
        /// </summary>
        public void OnCloseView()
        {
            // Closing is left to the base presenter, so this grid view closes the same way as
            // other views.
            base.CloseView();
        }
    }
}
