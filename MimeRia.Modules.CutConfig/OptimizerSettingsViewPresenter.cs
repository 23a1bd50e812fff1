/*
 * Presents the optimizer settings view of the CutConfig module and reports invalid input from it.
 * The CompositeUI container fills the config service through the ServiceDependency setter, the
 * work item property looks up the child work item by its fixed id on each read, and view-ready and
 * close calls go straight to the base presenter.
 */
using System;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.Services;
using System.Windows.Forms;

namespace MimeRia.Modules.CutConfig
{
    public class OptimizerSettingsViewPresenter : bribeLioPresenterBase<IOptimizerSettingsView>
    {
        private RenvoRaConfigService cutConfigService;

        /// <summary>
        /// For services listed below this level of the compositeUI 
        /// work item hierarchy, dependency service injection must be used.
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigServiceOptimizerSettings
        {
            set { this.cutConfigService = value; }
            get { return this.cutConfigService; }
        }

        public CutConfigWorkItem CutConfigWorkItemOptimizerSettings
        {
            get
            {
                // Same lookup as the label detail presenter: no result is cached, so each access
                // goes back to the WorkItems collection.
                return ((WorkItem)this.bribeLioWorkItem).WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem");
            }
        }

        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {            
            base.CloseView();       
        }

        /// <summary>
        /// The caller supplies the message text, and everything else in the dialog is fixed here.
        /// </summary>
        public void ShowInvalidLengthMessage( String message )
        {
            // Uses the work item's message box service with the "ConfigMessage" id, an OK-only
            // display option and a fixed "Invalid Input Detected" string.
            this.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId( "ConfigMessage", message, MimeRia.Infrastructure.Interface.Constants.DisplayOption.OK, "Invalid Input Detected" );
        }
    }
}
