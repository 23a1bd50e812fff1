/*
 * Edits three Alpine marking settings in a fixed dialog and holds the layout helpers that
 * frmAlpineSettingsLabelView also uses. The constructor lays out one caption and editor per
 * setting through AddRow, then AddButtons sizes the form around them. The presenter, injected
 * through the CreateNew setter, gives CutConfigHelper the service and work item to use; editors
 * are filled when it is set and again on load after OnViewReady. OK writes the editors as NewValue
 * and sets RestoreDefault to "false"; Cancel refills them from NewValue and closes.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.CutConfig.Helper;
using MimeRia.Modules.CutConfig.Interface;

namespace MimeRia.Modules.CutConfig
{
    /// <summary>Alpine saw marking settings, edited as the Hundegger marking dialog edits its own.</summary>
    [SmartPart]
    public class frmAlpineSettingsMarkingView : bribeLioViewBase, IAlpineSettingsMarkingView
    {
        private AlpineSettingsMarkingViewPresenter _presenter;
        /// <summary>
        /// Three rows here, so the buttons sit at y 20 + 3*28 = 104 and the client area is 139
        /// high.
        /// </summary>
        private int rows;
        [ConfigKey("AlpineMarkChar")]
        private UltraTextEditor txtMarkChar;
        [ConfigKey("AlpineDumbTickChar")]
        private UltraTextEditor txtDumbTickChar;
        [ConfigKey("AlpineDumbTickFreq")]
        private UltraTextEditor txtDumbTickFreq;

        [CreateNew]
        public AlpineSettingsMarkingViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
                LoadActualValues();
            }
        }

        public frmAlpineSettingsMarkingView()
        {
            Text = "Alpine Marking";
            txtMarkChar = AddRow(this, ref rows, "Mark Character");
            txtDumbTickChar = AddRow(this, ref rows, "Dumb Tick Character");
            txtDumbTickFreq = AddRow(this, ref rows, "Dumb Tick Frequency");
            AddButtons(this, rows, btnOK_Click, btnCancel_Click);
        }

        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            LoadActualValues();
        }

        private void LoadActualValues()
        {
            CutConfigHelper.IntializeCutConfigHelper(_presenter.CutConfigServiceAlpineSettingsMarking);
            object restore = _presenter.CutConfigWorkItemAlpineSettingsMarking.State["RestoreDefault"];
            // Defaults are loaded only when RestoreDefault's text is exactly "true"; a null entry
            // falls back to NewValue.
            CutConfigHelper.LoadConfigValues(this, restore != null && restore.ToString() == "true" ? "NewDefaultValue" : "NewValue");
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            CutConfigHelper.LoadConfigValuesToObject(this, "NewValue");
            _presenter.CutConfigWorkItemAlpineSettingsMarking.State["RestoreDefault"] = "false";
            Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            CutConfigHelper.LoadConfigValues(this, "NewValue");
            Close();
        }

        protected override void Dispose(bool disposing)
        {
            // The presenter is released only on the disposing path; the base class runs on both
            // paths.
            if (disposing && _presenter != null) _presenter.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>A caption and its editor on the next row of a settings dialog.</summary>
        internal static UltraTextEditor AddRow(Form form, ref int row, string caption)
        {
            UltraLabel label = new UltraLabel();
            label.Text = caption;
            // Rows are 28 pixels apart: row 2 puts its label at x 12, y 71 and its editor at x
            // 170, y 68.
            label.SetBounds(12, 15 + row * 28, 150, 20);
            UltraTextEditor editor = new UltraTextEditor();
            // The editor's name is the caption without spaces, so "Dumb Tick Frequency" gives
            // txtDumbTickFrequency.
            editor.Name = "txt" + caption.Replace(" ", "");
            editor.SetBounds(170, 12 + row * 28, 120, 21);
            form.Controls.Add(label);
            form.Controls.Add(editor);
            // Advances the caller's counter so the next call, and AddButtons, land below this row.
            row++;
            return editor;
        }

        /// <summary>OK and Cancel below the rows; the form is a fixed dialog.</summary>
        internal static void AddButtons(Form form, int rows, EventHandler ok, EventHandler cancel)
        {
            UltraButton btnOK = new UltraButton();
            btnOK.Text = "OK";
            btnOK.SetBounds(130, 20 + rows * 28, 75, 23);
            btnOK.Click += ok;
            UltraButton btnCancel = new UltraButton();
            btnCancel.Text = "Cancel";
            btnCancel.SetBounds(215, 20 + rows * 28, 75, 23);
            btnCancel.Click += cancel;
            form.Controls.Add(btnOK);
            form.Controls.Add(btnCancel);
            // Width 305 covers the editor column, which ends at x 290; the buttons' bottom edge at
            // 43 + rows*28 leaves 12 pixels below them.
            form.ClientSize = new System.Drawing.Size(305, 55 + rows * 28);
            form.FormBorderStyle = FormBorderStyle.FixedDialog;
            form.StartPosition = FormStartPosition.CenterParent;
            form.MaximizeBox = form.MinimizeBox = form.ShowInTaskbar = false;
        }
    }
}
