/*
 * Edits nine Alpine label settings in a fixed dialog whose caption and editor rows, OK and Cancel
 * buttons come from the helpers on frmAlpineSettingsMarkingView. Each editor field carries a
 * ConfigKey attribute naming its setting. The injected presenter supplies the service and work
 * item that CutConfigHelper works through. The editors are filled when the presenter is set and
 * again on load; OK writes them back as NewValue, and Cancel refills them from NewValue before
 * closing.
 */
using System;
using Infragistics.Win.UltraWinEditors;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.CutConfig.Helper;
using MimeRia.Modules.CutConfig.Interface;

namespace MimeRia.Modules.CutConfig
{
    /// <summary>Alpine saw label settings, edited as the Hundegger label dialog edits its own.</summary>
    [SmartPart]
    public class frmAlpineSettingsLabelView : bribeLioViewBase, IAlpineSettingsLabelView
    {
        private AlpineSettingsLabelViewPresenter _presenter;
        /// <summary>
        /// Running row count, advanced by each AddRow call; after the nine rows it is 9, so
        /// AddButtons puts the buttons at y 20 + 9*28 = 272 and makes the client area 307 high.
        /// </summary>
        private int rows;
        [ConfigKey("AlpineLabelPrefix")]
        private UltraTextEditor txtLabelPrefix;
        [ConfigKey("AlpineLabelDelimiter")]
        private UltraTextEditor txtLabelDelimiter;
        [ConfigKey("AlpineLabelMaxLength")]
        private UltraTextEditor txtLabelMaxLength;
        [ConfigKey("AlpineLabelLocation")]
        private UltraTextEditor txtLabelLocation;
        [ConfigKey("AlpineLabelOffset")]
        private UltraTextEditor txtLabelOffset;
        [ConfigKey("AlpineLabelCharWidth")]
        private UltraTextEditor txtLabelCharWidth;
        [ConfigKey("AlpineLabelCharSpacing")]
        private UltraTextEditor txtLabelCharSpacing;
        [ConfigKey("AlpineLabelRegionHeight")]
        private UltraTextEditor txtLabelRegionHeight;
        [ConfigKey("AlpineLabelRegionBottomSpacing")]
        private UltraTextEditor txtLabelRegionBottomSpacing;

        [CreateNew]
        public AlpineSettingsLabelViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
                // Fills the editors as soon as the presenter arrives, before the form is shown.
                LoadActualValues();
            }
        }

        public frmAlpineSettingsLabelView()
        {
            Text = "Alpine Labels";
            txtLabelPrefix = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Label Prefix");
            txtLabelDelimiter = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Label Delimiter");
            txtLabelMaxLength = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Label Max Length");
            txtLabelLocation = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Label Location");
            txtLabelOffset = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Label Offset");
            txtLabelCharWidth = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Character Width");
            txtLabelCharSpacing = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Character Spacing");
            txtLabelRegionHeight = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Label Region Height");
            txtLabelRegionBottomSpacing = frmAlpineSettingsMarkingView.AddRow(this, ref rows, "Region Bottom Spacing");
            frmAlpineSettingsMarkingView.AddButtons(this, rows, btnOK_Click, btnCancel_Click);
        }

        protected override void OnLoad(EventArgs e)
        {
            // OnLoad dereferences the presenter, so it must be injected before the form loads; the
            // values are read again after OnViewReady.
            _presenter.OnViewReady();
            LoadActualValues();
        }

        private void LoadActualValues()
        {
            CutConfigHelper.IntializeCutConfigHelper(_presenter.CutConfigServiceAlpineSettingsLabel);
            // Defaults are requested only when the stored value's text is exactly "true"; a
            // missing entry or other text, such as "True", loads NewValue instead of
            // NewDefaultValue.
            object restore = _presenter.CutConfigWorkItemAlpineSettingsLabel.State["RestoreDefault"];
            CutConfigHelper.LoadConfigValues(this, restore != null && restore.ToString() == "true" ? "NewDefaultValue" : "NewValue");
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            CutConfigHelper.LoadConfigValuesToObject(this, "NewValue");
            // Clears the restore request, so the next load reads NewValue rather than the defaults
            // again.
            _presenter.CutConfigWorkItemAlpineSettingsLabel.State["RestoreDefault"] = "false";
            Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Cancel reads NewValue into the editors instead of writing them out as OK does.
            CutConfigHelper.LoadConfigValues(this, "NewValue");
            Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && _presenter != null) _presenter.Dispose();
            base.Dispose(disposing);
        }
    }
}
