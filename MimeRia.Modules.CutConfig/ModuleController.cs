/*
 * Builds the module inside its WorkItem when Run is called. Run registers services and builds
 * menus under the module name "CutConfig" and creates a child CutConfigWorkItem. It then adds the
 * module's settings views to that child as SmartParts. The order in Run matters: AddViews reaches
 * the child through the CutConfigWorkItem property, which finds it by the id AddWorkItem
 * registered, so AddWorkItem has to run first.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.UIElements;
using MimeRia.Modules.CutConfig;
using MimeRia.Modules.CutConfig.Constants;
using MimeRia.Modules.CutConfig.Interface;
using System.Windows.Forms;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Modules.CutConfig
{
    public class ModuleController : WorkItemController
    {
        #region Run Method
        /// <summary>
        /// overriding Run method. 
        /// </summary>
        public override void Run()
        {
            AddServices();
            ExtendMenu();
            AddWorkItem();
            ExtendToolStrip();
            AddViews();
        }
        #endregion Run Method

        #region WorkItem
        /// <summary>
        /// Add CutConfig Work Item as a child to the root work item.
        /// </summary>
        private void AddWorkItem()
        {
            // The id given here is the one the CutConfigWorkItem property uses to find the child.
            this.WorkItem.WorkItems.AddNew<CutConfigWorkItem>("CutConfigWorkItem");
        }

        /// <summary>
        /// Return the reference of the CutConfigWorkItem.
        /// </summary>
        public CutConfigWorkItem CutConfigWorkItem
        {
            get
            {
                // Looks the child up by id on every access instead of caching it.
                return WorkItem.WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem");
            }
        }
        #endregion WorkItem
        #region Shell

        #region Services
        /// <summary>
        /// Add services.
        /// </summary>
        private void AddServices()
        {
            // Registers the services for this module by its name through the WorkItem's
            // RegisterService member.
            WorkItem.RegisterService.RegisterAllServices("CutConfig");
        }
        #endregion Services

        #region Menu
        /// <summary>
        /// Add menus. 
        /// </summary>
        private void ExtendMenu()
        {
            // Builds the menus for this module by its name through the WorkItem's ShellService
            // member.
            WorkItem.ShellService.BuildAllMenus("CutConfig");
        }
        #endregion Menu

        #region ToolStrip
        private void ExtendToolStrip()
        {
        }
        #endregion ToolStrip
        #endregion Shell

        #region SmartParts
        /// <summary>
        /// Add SmartPart here.
        /// </summary>
        private void AddViews()
        {
          // Each view is created in the child work item and registered under the string id given
          // beside it, which is how other code in that work item can retrieve it.
          this.CutConfigWorkItem.SmartParts.AddNew<frmApplicationSettingsView>("ApplicationSettingsView");
          CutConfigWorkItem.SmartParts.AddNew<frmAlpineSettingsSawsView>("AlpineSettingsSawView");
          CutConfigWorkItem.SmartParts.AddNew<frmHundeggerSettingsSawsView>("HundeggerSettingsSawView");
          CutConfigWorkItem.SmartParts.AddNew<frmOptimizerSettingsView>("OptimizerSettingsView");
          CutConfigWorkItem.SmartParts.AddNew<frmAlpineSettingsMarkingView>("AlpineSettingsMarkingView");
          CutConfigWorkItem.SmartParts.AddNew<frmHundeggerSettingsMarkingView>("HundeggerSettingsMarkingView");
          CutConfigWorkItem.SmartParts.AddNew<frmAlpineSettingsLabelView>("AlpineSettingsLabelView");
          CutConfigWorkItem.SmartParts.AddNew<frmHundeggerSettingsLabelView>("HundeggerSettingsLabelView");          
          CutConfigWorkItem.SmartParts.AddNew<frmLabelDetailView>("LabelDetailView");
          CutConfigWorkItem.SmartParts.AddNew<frmFontsView>("FontView");
        }
        #endregion SmartParts
    }
}
