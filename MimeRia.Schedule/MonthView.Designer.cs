namespace MimeRia.Schedule
{
    partial class MonthView
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Infragistics.Win.Misc.UltraLabel Header;
        private Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle ultraMonthViewSingle1;
        private Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument MonthViewPrintDocument;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (_presenter != null)
                {
                    _presenter.Dispose();
                }

                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.Header = new Infragistics.Win.Misc.UltraLabel();
            this.ultraMonthViewSingle1 = new Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle();
            this.MonthViewPrintDocument = new Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ultraMonthViewSingle1)).BeginInit();
            this.SuspendLayout();
            // 
            // Header
            // 
            appearance1.BackColor = System.Drawing.SystemColors.InactiveCaption;
            appearance1.BackColor2 = System.Drawing.SystemColors.Highlight;
            appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance1.BorderColor = System.Drawing.Color.FromArgb(0, 45, 150);
            appearance1.ForeColor = System.Drawing.Color.White;
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.Header.Appearance = appearance1;
            this.Header.Dock = System.Windows.Forms.DockStyle.Top;
            this.Header.Font = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point);
            this.Header.Location = new System.Drawing.Point(0, 0);
            this.Header.Name = "Header";
            this.Header.Padding = new System.Drawing.Size(10, 0);
            this.Header.Size = new System.Drawing.Size(683, 22);
            this.Header.TabIndex = 3;
            this.Header.Text = "Month";
            // 
            // ultraMonthViewSingle1
            // 
            this.ultraMonthViewSingle1.ActivityDisplayStyle = Infragistics.Win.UltraWinSchedule.ActivityDisplayStyleEnum.Condensed;
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ultraMonthViewSingle1.Appearance = appearance2;
            this.ultraMonthViewSingle1.AutoAppointmentDialog = false;
            this.ultraMonthViewSingle1.DayOfWeekHeadersVisible = false;
            this.ultraMonthViewSingle1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraMonthViewSingle1.Location = new System.Drawing.Point(0, 22);
            this.ultraMonthViewSingle1.MaximumOwnersInView = 2;
            this.ultraMonthViewSingle1.Name = "ultraMonthViewSingle1";
            this.ultraMonthViewSingle1.OwnerDisplayStyle = Infragistics.Win.UltraWinSchedule.OwnerDisplayStyle.Multiple;
            this.ultraMonthViewSingle1.OwnerNavigationStyle = Infragistics.Win.UltraWinSchedule.OwnerNavigationStyle.Multiple;
            this.ultraMonthViewSingle1.ScrollbarVisible = false;
            this.ultraMonthViewSingle1.ShowClickToAddIndicator = Infragistics.Win.DefaultableBoolean.False;
            this.ultraMonthViewSingle1.ShowOwnerHeader = Infragistics.Win.DefaultableBoolean.True;
            this.ultraMonthViewSingle1.Size = new System.Drawing.Size(683, 570);
            this.ultraMonthViewSingle1.TabIndex = 4;
            this.ultraMonthViewSingle1.TimeDisplayStyle = Infragistics.Win.UltraWinSchedule.TimeDisplayStyleEnum.None;
            this.ultraMonthViewSingle1.TipStyleActivity = Infragistics.Win.UltraWinSchedule.TipStyleActivity.HideAll;
            this.ultraMonthViewSingle1.MoreActivityIndicatorClicked += new Infragistics.Win.UltraWinSchedule.MoreActivityIndicatorClickedEventHandler(this.ultraMonthViewSingle1_MoreActivityIndicatorClicked);
            // 
            // MonthViewPrintDocument
            // 
            this.MonthViewPrintDocument.PrintStyle = Infragistics.Win.UltraWinSchedule.SchedulePrintStyle.Monthly;
            this.MonthViewPrintDocument.TemplateMonthViewSingle = this.ultraMonthViewSingle1;
            this.MonthViewPrintDocument.WeeklyLayoutStyle = Infragistics.Win.UltraWinSchedule.WeeklyLayoutStyle.Auto_Detailed;
            // 
            // MonthView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ultraMonthViewSingle1);
            this.Controls.Add(this.Header);
            this.Name = "MonthView";
            this.Size = new System.Drawing.Size(683, 592);
            ((System.ComponentModel.ISupportInitialize)(this.ultraMonthViewSingle1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
