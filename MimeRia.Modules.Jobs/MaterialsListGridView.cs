/*
 * Shows materials rows in an Infragistics grid, with a column chooser kept hidden next to it. The
 * presenter arrives through the Presenter setter, which also points the presenter back at this
 * view. Outside code reaches the grid itself through ProductGrid to bind and read it. Whenever the
 * grid lays out its bands, the chooser is hidden again, and the view's Dispose also disposes the
 * presenter.
 */
using System;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using System.Data;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;
using MimeRia.Modules.Jobs.Properties;
using System.Drawing;

namespace MimeRia.Modules.Jobs
{
    /// <summary>
    /// User control MaterialsListGridView view implementation.
    /// </summary>
    [SmartPart]
    public partial class MaterialsListGridView : Infrastructure.Library.UI.bribeLioUserControlBase, IMaterialsListGridView
    {
        /// <summary>
        /// Only the Presenter setter assigns this, so it stays null until injection; Dispose checks
        /// for null because the view can be disposed before a presenter is ever set.
        /// </summary>
        private MaterialsListGridViewPresenter _presenter;
        /// <summary>
        /// Initializes a new instance of the <see cref="MaterialsListGridView"/> class.
        /// </summary>
        public MaterialsListGridView()
        {
            InitializeComponent();
        }


        /// <summary>
        /// Gets or sets the presenter.
        /// </summary>
        /// <value>The presenter.</value>
        [CreateNew]
        public MaterialsListGridViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                // The back-reference has to be set here so the presenter can reach the view; a
                // null value throws at this line.
                _presenter.View = this;
            }
        }


        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
        }


        /// <summary>
        /// Gets the product grid.
        /// </summary>
        /// <value>The product grid.</value>
        public Infragistics.Win.UltraWinGrid.UltraGrid ProductGrid
        {
            // Returns the grid instance from the designer, so callers share its layout, bindings
            // and event handlers.
            get { return GrdMaterialsListDetails; }
        }

        /// <summary>
        /// Creates the dummy table.
        /// </summary>
        private void createDummyTable()
        {
            // Builds a two-row sample table in memory and binds it to the grid, replacing whatever
            // data source was set before.
            DataTable dtCrewSites = new DataTable("Site");
            dtCrewSites.Columns.Add("ProductNames").DataType = System.Type.GetType("System.String");
            dtCrewSites.Columns.Add("ProductIcon").DataType = typeof(Image);
            dtCrewSites.Columns.Add("PlotLabel").DataType = System.Type.GetType("System.String");
            dtCrewSites.Columns.Add("Qty").DataType = System.Type.GetType("System.String");
            dtCrewSites.Columns.Add("Length").DataType = System.Type.GetType("System.String");
            // Cuttable and Blocking are typed Boolean, so rows assign true or false rather than
            // strings.
            dtCrewSites.Columns.Add("Cuttable").DataType = System.Type.GetType("System.Boolean");
            dtCrewSites.Columns.Add("Blocking").DataType = System.Type.GetType("System.Boolean");

            DataRow dr = dtCrewSites.NewRow();
            dr["ProductNames"] = "Product A1";
            dr["ProductIcon"] = global::MimeRia.Modules.Jobs.Properties.Resources.Acct;
            dr["PlotLabel"] = "B123";
            dr["Qty"] = "51";
            dr["Length"] = "12555'";
            dr["Cuttable"] = true;
            dr["Blocking"] = false;
            dtCrewSites.Rows.Add(dr);

            DataRow dr1 = dtCrewSites.NewRow();
            dr1["ProductNames"] = "Product A1";
            dr1["ProductIcon"] = global::MimeRia.Modules.Jobs.Properties.Resources.Acct;
            dr1["PlotLabel"] = "B155";
            dr1["Qty"] = "1";
            dr1["Length"] = "12'";
            dr1["Cuttable"] = true;
            dr1["Blocking"] = true;
            dtCrewSites.Rows.Add(dr1);
            GrdMaterialsListDetails.DataSource = dtCrewSites;
            // DataBind after setting DataSource makes the grid load the two rows at once.
            GrdMaterialsListDetails.DataBind();
        }


        /// <summary>
        /// Grids the materials list details_ initialize layout.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs"/> instance containing the event data.</param>
        private void GrdMaterialsListDetails_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // Runs on each grid layout initialization, so a chooser left open by the right-click
            // handler is closed whenever the layout is rebuilt.
            ultraGridColumnChooser1.Visible = false;
        }

        

    }
}
