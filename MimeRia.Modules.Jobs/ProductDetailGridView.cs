/*
 * Hosts the materials detail grid as a smart part. The designer half builds six columns and a
 * hidden column chooser that opens on a right-click over a header. This half wires in the
 * presenter, exposes the grid to callers and disposes the presenter with the control.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.SharedServices.Services.Interface;

namespace MimeRia.Modules.Jobs
{
    [SmartPart]
    public partial class ProductDetailGridView : bribeLioUserControlBase, IProductDetailGridView
    {
        #region Helper Fields
        private ProductDetailGridViewPresenter _presenter;
        #endregion

        #region Constructors

        public ProductDetailGridView()
        {
            InitializeComponent();          
        }

        #endregion

        #region Presenter

        [CreateNew]
        public ProductDetailGridViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                // The presenter gets a back-reference to this view as soon as it is assigned, so
                // it can reach ProductGrid.
                _presenter.View = this;
            }
        }
        #endregion

        #region Public Properties

        public Infragistics.Win.UltraWinGrid.UltraGrid ProductGrid
        {
            get { return GrdMaterialsListDetails; }
        }

        #endregion

        #region Overrides

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            
        }

        private void GrdMaterialsListDetails_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // A chooser left open from an earlier right-click is hidden whenever the grid lays
            // itself out again.
            this.ultraGridColumnChooser1.Visible = false;
        }
        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The view owns its presenter and disposes it along with the designer components.
                if (_presenter != null) _presenter.Dispose();

                if (components != null)
                {
                    components.Dispose();
                }
            }

            base.Dispose(disposing);
        }

    }
}
