/*
 * Sets up the Design module when Run is called by registering services, adding a child work item
 * named DesignWorkItem, and then creating the views. The material list editor goes into the
 * controller's own work item. The other views go into the child work item, so views are added only
 * after that child exists.
 */
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.Design.Constants;
using MimeRia.Modules.Design.Views.AddPiecesView;
using MimeRia.Modules.Design.Views.EditMaterialListView;

namespace MimeRia.Modules.Design
{
    public class ModuleController : WorkItemController
    {
        public override void Run()
        {
            AddServices();
            AddWorkItems();
            ExtendToolStrip();
            ExtendMenu();
            // Must follow AddWorkItems, because the views placed in the child work item reach it
            // through the DesignWorkItem lookup.
            AddViews();
        }

        private void AddWorkItems()
        {
            WorkItem.WorkItems.AddNew<DesignWorkItem>("DesignWorkItem");
        }

        /// <summary>
        /// Finds the child by the same string key used in AddWorkItems, so the two keys must stay
        /// identical.
        /// </summary>
        public DesignWorkItem DesignWorkItem
        {
            get
            {
                return WorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem");
            }
        }


        private void AddServices()
        {
            WorkItem.RegisterService.RegisterAllServices("Design");
        }

        private void ExtendMenu()
        {
        }

        private void ExtendToolStrip()
        {
        }

        private void AddViews()
        {
            WorkItem.SmartParts.AddNew<EditMaterialListView>("EditMaterialListView");
            DesignWorkItem.SmartParts.AddNew<AddPiecesView>("AddPiecesView");
            DesignWorkItem.SmartParts.AddNew<Views.EditMaterialListView.EditLength>("EditLength");
            DesignWorkItem.SmartParts.AddNew<Views.EditMaterialListView.EditPlotLabel>("EditPlotLabel");
            DesignWorkItem.SmartParts.AddNew<Views.EditMaterialListView.EditProduct>("EditProduct");
            DesignWorkItem.SmartParts.AddNew<Views.EditMaterialListView.EditQuantity>("EditQuantity");
            DesignWorkItem.SmartParts.AddNew<SplitItemView>("SplitItemView");
            DesignWorkItem.SmartParts.AddNew<Views.AddPiecesView.AvailableProductsView>("AvailableProductsView");
        }
    }
}
