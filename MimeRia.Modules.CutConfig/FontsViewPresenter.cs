/*
 * Presenter for the fonts view: it closes the view on request, gets its config service injected
 * through the attribute-marked property, and reaches a sibling work item by key.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;




namespace MimeRia.Modules.CutConfig
{
    public class FontsViewPresenter : bribeLioPresenterBase<IFontsView>
    {

        /// <summary>
        /// Set only through the injected property below, so it is null until injection runs.
        /// </summary>
        RenvoRaConfigService cutConfigService;

        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            this.CloseView();
        }

        #region -=PROPERTIES=-

        

        //CutConfig service
        [ServiceDependency()]
        public RenvoRaConfigService CutConfigServiceFontsView
        {
            get { return this.cutConfigService; }
            set { this.cutConfigService = value; }
        }


        public CutConfigWorkItem CutConfigWorkItemFontsView
        {
            // Casts the base work item to WorkItem and looks up the child registered under the
            // "CutConfigWorkItem" key.
            get { return ((WorkItem)bribeLioWorkItem).WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem"); }
        }

        #endregion
    }
}
