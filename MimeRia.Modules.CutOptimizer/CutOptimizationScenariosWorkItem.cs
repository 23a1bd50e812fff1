/*
 * Shows the optimization-scenarios dialog when the launch event is published. The handler stores
 * the event's batch and scenario collection on this work item. It then opens the view registered
 * here under a fixed id as a modal dialog. The values are set before the dialog opens, so they are
 * in place while it is shown.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI.Services;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.CutOptimizer.Constants;
using MimeRia.Modules.SharedServices.Services.Interface;
using MimeRia.Modules.CutOptimizer.Interface;

namespace MimeRia.Modules.CutOptimizer
{
	public class CutOptimizationScenariosWorkItem : bribeLioWorkItem
    {
        ScenarioCollection scenarios = null;
        Batch batch = null;

        public Batch Batch
        {
            get { return batch; }
            set { batch = value; }
        }

        public ScenarioCollection ScenarioCollection
        {
            get { return scenarios; }
            set { scenarios = value; }
        }

        /// <summary>
        /// Runs on the UI thread, which the modal dialog it opens requires.
        /// </summary>
        [EventSubscription(EventTopicNames.LaunchOptimizationScenarios, ThreadOption.UserInterface)]

        public void OnLaunchOptimizationScenarios(object sender, OptimizationEventArguments eventArgs)
        {
            this.Batch = eventArgs.Batch;
            this.ScenarioCollection = eventArgs.Scenarios;

            CutOptimizationScenariosView cutOptimizationScenariosView = SmartParts.Get<CutOptimizationScenariosView>("CutOptimizationScenariosView");
            cutOptimizationScenariosView.ShowDialog();
        }
    }
}
