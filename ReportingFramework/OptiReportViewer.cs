/*
 * A modal window that shows one Crystal report and records which of its three buttons dismissed
 * it. Each button stores a code in buttonClicked and hides the form rather than closing it. That
 * lets ReportGenerator reuse the same window and read the code after ShowDialog returns. The
 * VisibleChanged override is what lets hiding end the modal loop.
 */
using System;
using System.Windows.Forms;
using CrystalDecisions.Shared;
using CrystalDecisions.Windows.Forms;
using CrystalDecisions.Windows;


namespace ReportingFramework
{
    public partial class OptiReportViewer : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components = null;
        private bool pInitialized = false;
        /// <summary>
        /// Set by the button handlers to -1 for previous, 1 for next and 0 for close; ShowReport
        /// returns it unchanged.
        /// </summary>
        public int buttonClicked = 0;

        public OptiReportViewer()
        {
            InitializeComponent();
        }
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// ReportGenerator sets this after the first ShowReport, so later calls keep this window
        /// instead of building a new one.
        /// </summary>
        public bool isInitialized
        {

            get { return pInitialized; }
            set { pInitialized = value; }
        }
        public void SetZoomLevelToPage()
        {
            crystalReportViewer1.Zoom(2); // Zoom level = 2: Zoom to page View percentage
        }

        public void isFirstReport(bool isFirst)
        {
            btnPrevRpt.Enabled = !isFirst;
        }

        public void isLastReport(bool isLast)
        {
            btnNextRpt.Enabled = !isLast;
        }

        private void btnPrevRpt_Click(object sender, EventArgs e)
        {
            buttonClicked = -1;
            this.Hide();
        }

        private void btnNextRpt_Click(object sender, EventArgs e)
        {
            buttonClicked = 1;
            this.Hide();
        }
        // Mono re-enables the forms that ShowDialog disabled (every open form, on all threads) only on FormClosed, which a hidden dialog without a DialogResult never raises.
        protected override void OnVisibleChanged(EventArgs e) { base.OnVisibleChanged(e); if (!Visible && Modal) DialogResult = DialogResult.Cancel; }
        private void btnClose_Click_1(object sender, EventArgs e)
        {
            buttonClicked = 0;
            this.Hide();
        }
    }
}
