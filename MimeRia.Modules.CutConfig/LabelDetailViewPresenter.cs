/*
 * Presents the label detail view of the CutConfig module. The CompositeUI container fills the
 * config service through the ServiceDependency setter, the work item property looks up the
 * module's child work item by its id on every read, and view-ready and close requests go straight
 * to the base presenter.
 */
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.Services;
using System.Windows.Forms;

namespace MimeRia.Modules.CutConfig
{
    public class LabelDetailViewPresenter : bribeLioPresenterBase<ILabelDetailView>
    {
        private RenvoRaConfigService cutConfigService;

        /// <summary>
        /// For services listed below this level of the compositeUI 
        /// work item hierarchy, dependency service injection must be used.
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigServiceLabelDetail
        {
            set { this.cutConfigService = value; }
            get { return this.cutConfigService; }
        }

        public CutConfigWorkItem CutConfigWorkItemLabelDetail
        {
            get
            {
                // The cast to WorkItem exposes its WorkItems collection, and the lookup uses the
                // fixed id "CutConfigWorkItem" each time rather than caching the result.
                return ((WorkItem)this.bribeLioWorkItem).WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem");
            }
        }

        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {            
            // Closing is left entirely to the base presenter.
            base.CloseView();       
        }
    }
}
