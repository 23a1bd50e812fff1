using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.CutConfig.Interface;

namespace MimeRia.Modules.CutConfig
{
    /// <summary>
    /// Presenter to handle all the logic
    /// </summary>
    public class HundeggerSettingsSawsViewPresenter : MimeRia.Infrastructure.Interface.bribeLioPresenterBase<IHundeggerSettingsSawsView>
    {

        /// <summary>
        /// Set by the ServiceDependency injection on CutConfigServiceHundeggerSaw; it is null until
        /// the presenter is built.
        /// </summary>
        MimeRia.Infrastructure.Interface.Services.RenvoRaConfigService cutConfigService;

        /// <summary>
        /// <para>Called when the view should perform the initialization</para>
        /// </summary>
        /// <remarks>
        /// 	<para>Override this method if you want to perform the logic to show the main view. After
        /// the view is created in the MVP pattern (either Supervising Controller or Passive
        /// View), the presenter can perform further initialization on the main view</para>
        /// </remarks>
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            base.CloseView();

        }

        /// <summary>
        /// Service  to Perform Configuration Activities on Hundegger Saws
        /// </summary>
        [ServiceDependency]
        public MimeRia.Infrastructure.Interface.Services.RenvoRaConfigService CutConfigServiceHundeggerSaw
        {
            get { return cutConfigService; }
            set { cutConfigService = value; }
        }

        /// <summary>
        /// The CutConfig Work item
        /// </summary>
        public CutConfigWorkItem CutConfigWorkItemHundeggerSaw
        {
            get
            {
                // Looks up the child work item by the key "CutConfigWorkItem" on each call; the
                // view reads and writes its "RestoreDefault" state through it.
                return this.bribeLioWorkItem.WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem");
            }
        }
    }
}
