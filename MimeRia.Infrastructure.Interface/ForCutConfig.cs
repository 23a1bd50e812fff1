/*
 * Extends the validation and cut-config service contracts and adds two helpers. The work item gets
 * a generic ShowDialog that reuses or creates a form. The abstract presenter base receives the
 * root work item by injection and routes validation through it. Its View setter calls OnViewSet,
 * so a subclass can react each time a view is assigned.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Interface.Services
{
    public partial interface IiLevelValidationService
    {
        /// <summary>
        /// These overloads take a decimal value, or a string with an out DialogResult, alongside a
        /// validation id and a field name.
        /// </summary>
        bool Validate(decimal value, string validationId, string fieldName);
        bool Validate(string value, string validationId, string fieldName, out DialogResult result);
    }

    public partial interface RenvoRaConfigService
    {
        void Load();
        List<CutConfigValue> GetAllConfigs();
        void SaveAllConfigs();
        void RestoreConfigValues();
        void SetImportedConfigValues(DataSet configValues);
        DataSet GetProductSeriesValue();
        UpdateResult SaveProductSeriesValue(DataSet ds);
        DataSet GetProductUnitSizeANDBlockingPanels();
        string GetProductDimension(string productID);
        string GetDefaultProductDimension(string productID);
        UpdateResult SaveProductDimension(string productID, string newDimension);
        string GetProductGroupingIDForProduct(string productID);
        bool GetProductBlockingPanelOption(int productGroupingID);
        bool GetProductDefaultBlockingPanelOption(int productGroupingID);
        UpdateResult SaveProductBlockingPanelOption(int productGroupingID, bool option);
    }
}

namespace MimeRia.Infrastructure.Interface
{
    public partial class bribeLioWorkItem
    {
        /// <summary>Shows the work item's smart part of that type (made here if there is none) as a modal dialog.</summary>
        public DialogResult ShowDialog<TView>() where TView : Form
        {
            // Reuses the first registered TView, so repeated calls show the same form instance;
            // AddNew runs only when none is registered, and it registers the new form in
            // SmartParts.
            List<TView> views = SmartParts.FindByType<TView>();
            TView view = views.Count > 0 ? views[0] : SmartParts.AddNew<TView>();
            return view.ShowDialog();
        }
    }

    /// <summary>Base of the presenters: the view it drives and the root work item service, injected when built.</summary>
    public abstract partial class bribeLioPresenterBase<TView> : IDisposable
    {
        private TView view;

        [ServiceDependency]
        public bribeLioWorkItem bribeLioWorkItem { get; set; }

        /// <summary>
        /// Looked up on each read through the injected work item, so reading it before injection
        /// throws NullReferenceException.
        /// </summary>
        public IiLevelValidationService ValidationService { get { return bribeLioWorkItem.ValidationService; } }

        public TView View
        {
            get { return view; }
            // OnViewSet runs after the field is stored, so an override already sees the new view
            // through View.
            set { view = value; OnViewSet(); }
        }

        protected virtual void OnViewSet() { }

        public virtual void OnViewReady() { }

        protected virtual void CloseView()
        {
            // A view that is not a Form fails the as-cast, so it is not closed.
            Form form = view as Form;
            if (form != null) form.Close();
        }

        public virtual void Dispose() { }
    }
}

namespace MimeRia.Infrastructure.Interface.Services
{
    public partial interface IiLevelMessageBoxService
    {
        DialogResult ShowDialogForMessageId(string messageId, string parameter, string parameter2, MimeRia.Infrastructure.Interface.Constants.DisplayOption option, string title);
    }
}
