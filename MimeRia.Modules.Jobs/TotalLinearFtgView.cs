/*
 * Shows a fixed-size, read-only dialog with the linear footage text that the job service reports
 * for the node selected in the jobs work item. The Presenter setter stores the presenter and links
 * it back to this view. The text is fetched again each time the dialog becomes visible, using the
 * product or the job lookup depending on the node type.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Jobs
{
    /// <summary>The quantity and total linear footage of the selected job's products, or of the selected product.</summary>
    [SmartPart]
    public class TotalLinearFtgView : bribeLioViewBase, ITotalLinearFtgView
    {
        private readonly TextBox txtLinearFtg = new TextBox();
        private readonly Button btnClose = new Button();
        private TotalLinearFtgViewPresenter _presenter;

        public TotalLinearFtgView()
        {
            Text = "Linear Footage";
            ClientSize = new System.Drawing.Size(420, 300);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            MinimizeBox = MaximizeBox = ShowInTaskbar = false;
            txtLinearFtg.Multiline = true;
            txtLinearFtg.ReadOnly = true;
            txtLinearFtg.ScrollBars = ScrollBars.Vertical;
            txtLinearFtg.Dock = DockStyle.Fill;
            btnClose.Text = "Close";
            btnClose.Dock = DockStyle.Bottom;
            btnClose.DialogResult = DialogResult.OK;
            // Close is both the accept and cancel button, so Enter and Esc each close the dialog
            // with OK.
            AcceptButton = CancelButton = btnClose;
            Controls.Add(txtLinearFtg);
            Controls.Add(btnClose);
        }

        [CreateNew]
        public TotalLinearFtgViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        public string LinearFootage { get { return txtLinearFtg.Text; } }

        protected override void OnVisibleChanged(EventArgs e)
        {
            base.OnVisibleChanged(e);
            // The presenter must be set before the form is shown, because this reads it on every
            // visibility change, including hiding.
            PSJData node = _presenter.JobsWorkItem.SelectedPSJData;
            // With no selected node the old text stays. Replacing "\r\n" first keeps existing
            // pairs from doubling, then every "\n" becomes Environment.NewLine so the multiline
            // box breaks lines: "a\r\nb\nc" becomes "a\nb\nc", then "a\r\nb\r\nc" on Windows.
            if (Visible && node != null)
                txtLinearFtg.Text = (node.NodeType == PSJNodeType.Product ? _presenter.JobService.GetproductlinearFootage(node)
                    : _presenter.JobService.GetJoblinearFootage(node)).Replace("\r\n", "\n").Replace("\n", Environment.NewLine);
        }
    }
}
