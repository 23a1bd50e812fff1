using System;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI.SmartParts;
using Infragistics.Win.Misc;

using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Design.Views.EditMaterialListView
{
    [SmartPart]
    public partial class EditPlotLabel : bribeLioViewBase
    {
        #region Private Constants

        private const string InvalidLabelMessage = "Specified label text contains invalid characters.  Please reenter label text.";
        private const string DuplicatePlotLabelMessage = "Specified plot label already exists.  Please enter a unique plot label.";

        #endregion

        #region Public Properties

        /// <summary>
        /// The design work item instance
        /// </summary>
        public DesignWorkItem DesignWorkItem
        {
            get { return bribeLioWorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem"); }
        }

        #endregion

        /// <summary>
        ///  Constructor
        /// </summary>
        public EditPlotLabel()
        {
            InitializeComponent();
        }

        #region UI Event Handlers

        /// <summary>
        /// Button OK click event handler
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void BtnOK_Click(object sender, System.EventArgs e)
        {
            if (txtNewPlotLabel.Text.Length == 0)
            {
                // An empty entry is replaced with the auto-generate marker, so clearing the box
                // asks for a generated label. The marker still passes through both checks below.
                txtNewPlotLabel.Text = DesignWorkItem.AUTO_GEN_PLOT;
            }

            // The duplicate check runs first and short-circuits, so at most one warning appears
            // and a duplicate is never checked for validity.
            if (!DuplicateExists(txtNewPlotLabel.Text) &&
                LabelTextIsValid(txtNewPlotLabel.Text))
            {
                DesignWorkItem.UpdatePlotLabel(txtNewPlotLabel.Text);                
                // The dialog closes only after a successful update. On either failure it stays
                // open so the user can correct the text.
                this.Close();
            }
        }

        /// <summary>
        /// Event handler for EditPlotLabel view load
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void EditPlotLabel_Load(object sender, EventArgs e)
        {
            // With more than one selected product the entry is a base label, and the prompt says
            // so.
            if (this.DesignWorkItem.GetSelectedProducts().Count > 1)            
                lblNewPlotLabel.Text = "New Base Plot Label :";
            else
                lblNewPlotLabel.Text = "New Plot Label :";

            lblCurrentPlotLabel.Text = DesignWorkItem.GetCurrentSelectedPlotLabel();

            // Pre-filling the marker means pressing OK without changes asks for a generated label.
            txtNewPlotLabel.Text = DesignWorkItem.AUTO_GEN_PLOT;
            txtNewPlotLabel.Select();
        }

        #endregion

        #region Private Methods

        /// <summary>
        /// Check to see if input plot label text is valid
        /// </summary>
        /// <param name="labelText">Label to be validated</param>
        /// <returns>TRUE on success, otherwise FALSE</returns>
        private bool LabelTextIsValid(string labelText)
        {
            // check for valid label text
            if (!this.DesignWorkItem.ValidateLabelText(labelText))
            {
                // The warning is shown here, so callers only act on the returned result.
                this.DesignWorkItem.MessageBoxService.ShowDialog(InvalidLabelMessage,
                    MimeRia.Infrastructure.Interface.Constants.DisplayOption.Warning, "Invalid Entry");
                return false;
            }

            return true;
        }

        /// <summary>
        /// Check for duplicate plot label
        /// </summary>
        /// <param name="labelText">Plot label text</param>
        /// <returns>True if duplicate found, otherwise false</returns>
        private bool DuplicateExists(string labelText)
        {
            // check for duplicate plot label
            if (this.DesignWorkItem.IsPlotLabelExists(labelText))
            {
                this.DesignWorkItem.MessageBoxService.ShowDialog(DuplicatePlotLabelMessage,
                    MimeRia.Infrastructure.Interface.Constants.DisplayOption.Warning, "Invalid Entry");
                return true;
            }

            return false;
        }

        #endregion
    }
}
