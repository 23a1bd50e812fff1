/*
 * Backs the Hundegger label settings view: CompositeUI injects the config service through the
 * attributed property, and the work item property looks up the child work item keyed
 * "CutConfigWorkItem" on every read, so nothing is cached here.
 */
using Microsoft.Practices.CompositeUI;


using MimeRia.Infrastructure.Interface;

using MimeRia.Infrastructure.Interface.Services;


namespace MimeRia.Modules.CutConfig
{
    public class HundeggerSettingsLabelViewPresenter : bribeLioPresenterBase<IHundeggerSettingsLabelView>
    {
        private RenvoRaConfigService cutConfigService;

        public override void OnViewReady()
        {
            base.OnViewReady();
        }
        /// <summary>
        /// Called from the view to close itself; closing is delegated to the base presenter's
        /// CloseView.
        /// </summary>
        public void OnCloseView()
        {
            CloseView();
        }

        [ServiceDependency]
        public RenvoRaConfigService CutConfigServiceHundeggerLabel
        {
            get { return cutConfigService; }
            set { cutConfigService = value; }
        }

        public CutConfigWorkItem CutConfigWorkItemHundeggerLabel
        {
            get
            {
                return bribeLioWorkItem.WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem");
            }
        }


    }
}
