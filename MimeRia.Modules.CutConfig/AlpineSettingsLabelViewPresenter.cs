/*
 * Presents the alpine settings label view on top of the shared presenter base. Readiness and
 * closing pass straight through to the base class. The configuration service is supplied by the
 * CompositeUI container, and the configuration work item is looked up by key on the base's work
 * item.
 */
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Modules.CutConfig
{
    public class AlpineSettingsLabelViewPresenter : bribeLioPresenterBase<IAlpineSettingsLabelView>
    {
        #region bribeLioPresenterBase Overrides

        public override void OnViewReady()
        {
            // No presenter-specific setup runs here, so readiness behaves exactly as the base
            // defines it.
            base.OnViewReady();
        }

        #endregion bribeLioPresenterBase Overrides

        /// <summary>
        /// Method invoked by the view to close the corresponding view.
        /// </summary>
        public void OnCloseView()
        {            
            // The view calls this method, and all of the closing work lives in the base CloseView.
            base.CloseView();
        }

        #region Services Initialization

        /// <summary>
        ///  RenvoRaConfigServiceAlpineSettingsLabel Associated with <b>AlpineSettingsLabelViewPresenter</b>
        /// </summary>
        private RenvoRaConfigService cutConfigService;

        /// <summary>
        /// Gets or sets the RenvoRaConfigServiceAlpineSettingsLabel 
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigServiceAlpineSettingsLabel
        {
            get { return cutConfigService; }
            // The container fills this through the ServiceDependency attribute while building the
            // presenter, so it is unset before build-up.
            set { cutConfigService = value; }
        }

        #endregion        

        #region Work item services initialization

        /// <summary>
        /// Gets the CutConfigWorkItemAlpineSettingsLabel 
        /// </summary>
        public CutConfigWorkItem CutConfigWorkItemAlpineSettingsLabel
        {
            // Nothing is cached: each read searches the base work item's child work items by this
            // key string.
            get { return bribeLioWorkItem.WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem"); }
        }

        #endregion
    }
}
