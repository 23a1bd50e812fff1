/*
 * Presenter for the Alpine saw settings view. It receives the cut-config service by dependency
 * injection and finds the shared cut-config work item by its key. View-ready and close simply pass
 * through to the base presenter.
 */
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Modules.CutConfig
{
    public class AlpineSettingsSawsViewPresenter : bribeLioPresenterBase<IAlpineSettingsSawsView>
    {
        #region Services
        private RenvoRaConfigService alpineCutConfigService;

        [ServiceDependency]
        public RenvoRaConfigService AlpineCutConfigService
        {
            get { return alpineCutConfigService; }
            set { alpineCutConfigService = value; }
        }

        #endregion Services

        /// <summary>
        /// Gets the WorkItem
        /// </summary>
        public CutConfigWorkItem AlpineSettingsSawCutConfigWorkItem
        {
            get
            {
                // Looked up on every get from the child work items under the key
                // "CutConfigWorkItem"; the view reads and writes its RestoreDefault state through
                // this.
                return bribeLioWorkItem.WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem");
            }
        }

        #region Overrides

        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        #endregion Overrides

        #region Public Methods
        /// <summary>
        /// Closes the view
        /// </summary>
        public void OnCloseView()
        {
            base.CloseView();
        }

        #endregion Public Methods
    }
}
