using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinSchedule;   
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;

namespace MimeRia.Modules.CutOptimizer
{
    

    partial class BatchDetailView
    {

        private void InitializeComponentPart5()
        {           
            this.lblAvailableToBatch.Text = " Available to Batch";

            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            appearance1.BackColor = System.Drawing.SystemColors.InactiveCaption;
            appearance1.BackColor2 = System.Drawing.SystemColors.Highlight;
            appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance1.BorderColor = System.Drawing.Color.Navy;
            appearance1.ForeColor = System.Drawing.Color.White;
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.Header.Appearance = appearance1;
            this.Header.Dock = System.Windows.Forms.DockStyle.Top;
            this.Header.Font = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Bold);
            this.Header.Location = new System.Drawing.Point(0, 0);
            this.Header.Name = "Header";
            this.Header.Padding = new System.Drawing.Size(10, 0);
            this.Header.Size = new System.Drawing.Size(753, 22);
            this.Header.TabIndex = 1;
            this.Header.Text = "Optimize";


            this.panel1.BackColor = System.Drawing.Color.Transparent;
            this.panel1.Controls.Add(this.groupBox1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 22);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(3);
            this.panel1.Size = new System.Drawing.Size(753, 61);
            this.panel1.TabIndex = 2;

            
            this.groupBox1.Controls.Add(this.CalenderSchedRunDate);
            this.groupBox1.Controls.Add(this.lblScheduleRunDate);            
            this.groupBox1.Controls.Add(this.txtBatchName);
            this.groupBox1.Controls.Add(this.txtCreationDate);            
            this.groupBox1.Controls.Add(this.lblCreationDate);      
            this.groupBox1.Controls.Add(this.lblBatchName);            
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(3, 3);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(747, 55);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Properties";

            
            Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton dateButton1 = new Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton();
            this.CalenderSchedRunDate.BackColor = System.Drawing.SystemColors.Window;
            this.CalenderSchedRunDate.CalendarInfo = this.ultraCalendarInfo1;
            this.CalenderSchedRunDate.CalendarLook = this.ultraCalendarLook1;
            this.CalenderSchedRunDate.DataBindings.Add(new System.Windows.Forms.Binding("Value", this.batchBindingSource, "BatchScheduleDate", true));
            this.CalenderSchedRunDate.DateButtons.Add(dateButton1);            
            this.CalenderSchedRunDate.Location = new System.Drawing.Point(635, 22);
            this.CalenderSchedRunDate.Name = "CalenderSchedRunDate";
            this.CalenderSchedRunDate.NonAutoSizeHeight = 21;
            this.CalenderSchedRunDate.Size = new System.Drawing.Size(96, 21);
            this.CalenderSchedRunDate.TabIndex = 7;
            this.CalenderSchedRunDate.Value = new System.DateTime(2008, 6, 11, 0, 0, 0, 0);
            this.CalenderSchedRunDate.AfterCloseUp +=new EventHandler(CalenderSchedRunDate_AfterCloseUp);
            this.CalenderSchedRunDate.KeyDown += new KeyEventHandler(CalenderSchedRunDate_KeyDown);

            
            this.ultraCalendarInfo1.DataBindingsForAppointments.BindingContextControl = this;
            this.ultraCalendarInfo1.DataBindingsForOwners.BindingContextControl = this;
            this.ultraCalendarLook1.ViewStyle = Infragistics.Win.UltraWinSchedule.ViewStyle.Office2007;

            
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            appearance.TextHAlignAsString = "Left";
            appearance.TextVAlignAsString = "Middle";
            this.lblScheduleRunDate.Appearance = appearance;
            this.lblScheduleRunDate.Location = new System.Drawing.Point(519, 21);
            this.lblScheduleRunDate.Name = "lblScheduleRunDate";
            this.lblScheduleRunDate.Size = new System.Drawing.Size(129, 23);
            this.lblScheduleRunDate.TabIndex = 6;
            this.lblScheduleRunDate.Text = "Scheduled Run Date :";

            
            this.txtBatchName.DataBindings.Add(new System.Windows.Forms.Binding("Value", this.batchBindingSource, "BatchName", true));
            this.txtBatchName.Enabled = false;
            this.txtBatchName.Location = new System.Drawing.Point(75, 21);
            this.txtBatchName.Name = "txtBatchName";
            this.txtBatchName.Size = new System.Drawing.Size(223, 21);
            this.txtBatchName.TabIndex = 5;
            this.txtBatchName.KeyPress += new KeyPressEventHandler(TrapEnterKey);
            this.txtBatchName.Leave += new EventHandler(SaveRenamedBatch);

            
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.txtCreationDate.Appearance = appearance5;
            this.txtCreationDate.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.batchBindingSource, "CreationDate", true, DataSourceUpdateMode.OnValidation, null, "d"));
            this.txtCreationDate.Location = new System.Drawing.Point(399, 21);
            this.txtCreationDate.Name = "txtCreationDate";
            this.txtCreationDate.Size = new System.Drawing.Size(82, 23);
            this.txtCreationDate.TabIndex = 4;

            
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblCreationDate.Appearance = appearance2;
            this.lblCreationDate.Location = new System.Drawing.Point(311, 21);
            this.lblCreationDate.Name = "lblCreationDate";
            this.lblCreationDate.Size = new System.Drawing.Size(82, 23);
            this.lblCreationDate.TabIndex = 2;
            this.lblCreationDate.Text = "Creation Date:";            
            
            
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblBatchName.Appearance = appearance3;
            this.lblBatchName.Location = new System.Drawing.Point(7, 19);
            this.lblBatchName.Name = "lblBatchName";
            this.lblBatchName.Size = new System.Drawing.Size(82, 23);
            this.lblBatchName.TabIndex = 3;
            this.lblBatchName.Text = "Batch Name";




            this.panel2.Controls.Add(this.tbCntrlBatch);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel2.Location = new System.Drawing.Point(0, 83);
            this.panel2.Name = "panel2";
            this.panel2.Padding = new System.Windows.Forms.Padding(3);
            this.panel2.Size = new System.Drawing.Size(753, 734);
            this.panel2.TabIndex = 3;


            this.tbCntrlBatch.Controls.Add(this.ultraTabSharedControlsPage1);
            this.tbCntrlBatch.Controls.Add(this.ultraTabPageControl1);
            this.tbCntrlBatch.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tbCntrlBatch.Location = new System.Drawing.Point(3, 3);
            this.tbCntrlBatch.Name = "tbCntrlBatch";
            this.tbCntrlBatch.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.tbCntrlBatch.Size = new System.Drawing.Size(747, 728);
            this.tbCntrlBatch.TabIndex = 0;

            UltraTab tab3 = new UltraTab();
            tab3.Key = "BatchContents";
            tab3.TabPage = this.ultraTabPageControl1;
            tab3.Text = "Batch Contents";
            this.tbCntrlBatch.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] { tab3 });

            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(743, 702);


            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            appearance4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.ultraLabel2.Appearance = appearance4;
            this.ultraLabel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.ultraLabel2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold);
            this.ultraLabel2.Location = new System.Drawing.Point(0, 0);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(377, 23);
            this.ultraLabel2.TabIndex = 2;
            this.ultraLabel2.Text = "Products in Batch";



            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.Header);
            this.Name = "BatchDetailView";
            this.Size = new System.Drawing.Size(753, 817);
        
            this.ultraTabPageControl1.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.productsInBatchUltraGrid)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.productsInBatchBindingSource)).EndInit();
            this.panel3.ResumeLayout(false);            
            ((System.ComponentModel.ISupportInitialize)(this.jobsInBatchUltraGrid)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.batchBindingSource)).EndInit();
            this.panel5.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.availableProductsUltraGrid)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.availableProductsBindingSource)).EndInit();
            this.panel6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.availableJobsUltraGrid)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.availableJobsBindingSource)).EndInit();
          
            this.panel1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CalenderSchedRunDate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBatchName)).EndInit();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.tbCntrlBatch)).EndInit();
            this.tbCntrlBatch.ResumeLayout(false);            
            this.ResumeLayout(false);
        }
    }
}
