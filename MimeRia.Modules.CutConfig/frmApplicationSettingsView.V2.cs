/*
 * Lays out optimizer-logging controls, builds thirteen settings tabs at seven per row, hooks the
 * OK, Cancel, Restore Defaults and closing handlers, then resumes layout and ends control
 * initialization.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Data.Common;
using System.Windows.Forms;
using System.Xml.XPath;
using System.ComponentModel;
using System.Drawing;

using Infragistics.Win.Misc;
using Infragistics.Win;

using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI.SmartParts;



using ReportingFramework;
using Infragistics.Win.UltraWinEditors;

namespace MimeRia.Modules.CutConfig
{
    public partial class frmApplicationSettingsView : Form, IApplicationSettingsView
    {
        private void InitializeComponentPart11()
        {
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab tabJobManager = new Infragistics.Win.UltraWinTabControl.UltraTab(true);
            Infragistics.Win.UltraWinTabControl.UltraTab tabCutOptimizer = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabSaws = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabLabelOperations1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabLabelOperations2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabMarkingOperations = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabOtherOperations = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabInfeed = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabOutfeed = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabInventory = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabSchedule = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabReports = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab tabLogging = new Infragistics.Win.UltraWinTabControl.UltraTab();

            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmApplicationSettingsView));
            appearance.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance.TextHAlignAsString = "Left";
            appearance.TextVAlignAsString = "Middle";
            this.lblLabelCollisionLogging.Appearance = appearance;
            this.lblLabelCollisionLogging.Location = new System.Drawing.Point(18, 180);
            this.lblLabelCollisionLogging.Name = "lblLabelCollisionLogging";
            this.lblLabelCollisionLogging.Size = new System.Drawing.Size(121, 23);
            this.lblLabelCollisionLogging.TabIndex = 40;
            this.lblLabelCollisionLogging.Text = "Label Collision Logging";
            this.txtLogDirectoryOptimizer.Location = new System.Drawing.Point(136, 124);
            this.txtLogDirectoryOptimizer.Name = "txtLogDirectoryOptimizer";
            this.txtLogDirectoryOptimizer.ReadOnly = true;
            this.txtLogDirectoryOptimizer.Size = new System.Drawing.Size(284, 21);
            this.txtLogDirectoryOptimizer.TabIndex = 39;
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblLogDirectoryOptimizer.Appearance = appearance2;
            this.lblLogDirectoryOptimizer.Location = new System.Drawing.Point(38, 124);
            this.lblLogDirectoryOptimizer.Name = "lblLogDirectoryOptimizer";
            this.lblLogDirectoryOptimizer.Size = new System.Drawing.Size(92, 23);
            this.lblLogDirectoryOptimizer.TabIndex = 38;
            this.lblLogDirectoryOptimizer.Text = "Log Directory";
            this.ckbxUseSawFileDirectory.Location = new System.Drawing.Point(38, 98);
            this.ckbxUseSawFileDirectory.Name = "ckbxUseSawFileDirectory";
            this.ckbxUseSawFileDirectory.Size = new System.Drawing.Size(284, 20);
            this.ckbxUseSawFileDirectory.TabIndex = 37;
            this.ckbxUseSawFileDirectory.Text = "Use Saw File Output Directory";
            this.ckbxEnableExtendedLogging.Location = new System.Drawing.Point(38, 72);
            this.ckbxEnableExtendedLogging.Name = "ckbxEnableExtendedLogging";
            this.ckbxEnableExtendedLogging.Size = new System.Drawing.Size(284, 20);
            this.ckbxEnableExtendedLogging.TabIndex = 36;
            this.ckbxEnableExtendedLogging.Text = "Extended Logging";
            this.ckbxEnableThisLog.Location = new System.Drawing.Point(38, 46);
            this.ckbxEnableThisLog.Name = "ckbxEnableThisLog";
            this.ckbxEnableThisLog.Size = new System.Drawing.Size(284, 20);
            this.ckbxEnableThisLog.TabIndex = 35;
            this.ckbxEnableThisLog.Text = "Enable Logging";
            appearance3.BackColor = System.Drawing.Color.Gray;
            appearance3.BackColor2 = System.Drawing.Color.Silver;
            appearance3.TextHAlignAsString = "Center";
            appearance3.TextVAlignAsString = "Middle";
            this.ultraLabel56.Appearance = appearance3;
            this.ultraLabel56.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel56.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel56.Location = new System.Drawing.Point(122, 29);
            this.ultraLabel56.Name = "ultraLabel56";
            this.ultraLabel56.Size = new System.Drawing.Size(543, 1);
            this.ultraLabel56.TabIndex = 13;
            this.ultraLabel56.Text = "ultraLabel1";
            appearance4.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.lblOptimizerLogging.Appearance = appearance4;
            this.lblOptimizerLogging.Location = new System.Drawing.Point(18, 17);
            this.lblOptimizerLogging.Name = "lblOptimizerLogging";
            this.lblOptimizerLogging.Size = new System.Drawing.Size(101, 23);
            this.lblOptimizerLogging.TabIndex = 12;
            this.lblOptimizerLogging.Text = "Optimizer Logging";
            this.txtOutputLocationCutStation.Location = new System.Drawing.Point(0, 0);
            this.txtOutputLocationCutStation.Name = "txtOutputLocationCutStation";
            this.txtOutputLocationCutStation.Size = new System.Drawing.Size(100, 21);
            this.txtOutputLocationCutStation.TabIndex = 0;
            this.txtAltCutLocations.Location = new System.Drawing.Point(0, 0);
            this.txtAltCutLocations.Name = "txtAltCutLocations";
            this.txtAltCutLocations.Size = new System.Drawing.Size(100, 21);
            this.txtAltCutLocations.TabIndex = 0;
            this.txtOutputLocationShipping.Location = new System.Drawing.Point(0, 0);
            this.txtOutputLocationShipping.Name = "txtOutputLocationShipping";
            this.txtOutputLocationShipping.Size = new System.Drawing.Size(100, 21);
            this.txtOutputLocationShipping.TabIndex = 0;
            this.txtAlternateLocationShipping.Location = new System.Drawing.Point(0, 0);
            this.txtAlternateLocationShipping.Name = "txtAlternateLocationShipping";
            this.txtAlternateLocationShipping.Size = new System.Drawing.Size(100, 21);
            this.txtAlternateLocationShipping.TabIndex = 0;

            this.tbCntrlConfig.Controls.Add(this.ultraTabSharedControlsPage1);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl1);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl2);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl3);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl4);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl8);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl9);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl10);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl11);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl12);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl13);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl14);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl15);
            this.tbCntrlConfig.Controls.Add(this.ultraTabPageControl5);
            this.tbCntrlConfig.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tbCntrlConfig.Location = new System.Drawing.Point(10, 10);
            this.tbCntrlConfig.MaxVisibleTabRows = 2;
            this.tbCntrlConfig.MinTabWidth = 70;
            this.tbCntrlConfig.Name = "tbCntrlConfig";
            this.tbCntrlConfig.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.tbCntrlConfig.Size = new System.Drawing.Size(692, 696);
            this.tbCntrlConfig.TabIndex = 0;
            this.tbCntrlConfig.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.MultiRowTabsPerRow;

            tabJobManager.FixedWidth = 80;
            tabJobManager.Key = "JobManager";
            tabJobManager.TabPage = this.ultraTabPageControl10;
            tabJobManager.Text = "Job Manager";
            tabCutOptimizer.FixedWidth = 100;
            tabCutOptimizer.Key = "CutOptimizer";
            tabCutOptimizer.TabPage = this.ultraTabPageControl11;
            tabCutOptimizer.Text = "Cut Optimizer";
            tabSaws.FixedWidth = 100;
            tabSaws.Key = "Saws";
            tabSaws.TabPage = this.ultraTabPageControl15;
            tabSaws.Text = "Saws";
            tabLabelOperations1.FixedWidth = 120;
            tabLabelOperations1.Key = "LabelOperations1";
            tabLabelOperations1.TabPage = this.ultraTabPageControl12;
            tabLabelOperations1.Text = "Label Operations 1";
            tabLabelOperations2.FixedWidth = 120;
            tabLabelOperations2.Key = "LabelOperations2";
            tabLabelOperations2.TabPage = this.ultraTabPageControl13;
            tabLabelOperations2.Text = "Label Operations 2";
            tabMarkingOperations.FixedWidth = 140;
            tabMarkingOperations.Key = "MarkingOperations";
            tabMarkingOperations.TabPage = this.ultraTabPageControl14;
            tabMarkingOperations.Text = "Marking Operations";
            tabOtherOperations.FixedWidth = 100;
            tabOtherOperations.Key = "OtherOperations";
            tabOtherOperations.TabPage = this.ultraTabPageControl1;
            tabOtherOperations.Text = "Other Operations";
            tabInfeed.FixedWidth = 100;
            tabInfeed.Key = "Infeed";
            tabInfeed.TabPage = this.ultraTabPageControl2;
            tabInfeed.Text = "Infeed";
            tabOutfeed.FixedWidth = 100;
            tabOutfeed.Key = "Outfeed";
            tabOutfeed.TabPage = this.ultraTabPageControl3;
            tabOutfeed.Text = "Outfeed";
            tabInventory.FixedWidth = 100;
            tabInventory.Key = "Inventory";
            tabInventory.TabPage = this.ultraTabPageControl4;
            tabInventory.Text = "Inventory";
            tabSchedule.FixedWidth = 80;
            tabSchedule.Key = "Schedule";
            tabSchedule.TabPage = this.ultraTabPageControl5;
            tabSchedule.Text = "Schedule";
            tabReports.FixedWidth = 80;
            tabReports.Key = "Reports";
            tabReports.TabPage = this.ultraTabPageControl8;
            tabReports.Text = "Reports";
            tabLogging.FixedWidth = 100;
            tabLogging.Key = "Logging";
            tabLogging.TabPage = this.ultraTabPageControl9;
            tabLogging.Text = "Logging";

            this.tbCntrlConfig.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            tabJobManager,
            tabCutOptimizer,
            tabSaws,
            tabLabelOperations1,
            tabLabelOperations2,
            tabMarkingOperations,
            tabOtherOperations,
            tabInfeed,
            tabOutfeed,
            tabInventory,
            tabSchedule,
            tabReports,
            tabLogging
            });

            this.tbCntrlConfig.TabsPerRow = 7;
            this.tbCntrlConfig.TabStop = false;
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(688, 650);
            // btnRestoreDefaults
            this.btnRestoreDefaults.Location = new System.Drawing.Point(13, 707);
            this.btnRestoreDefaults.Name = "btnRestoreDefaults";
            this.btnRestoreDefaults.Size = new System.Drawing.Size(117, 23);
            this.btnRestoreDefaults.TabIndex = 1;
            this.btnRestoreDefaults.Text = "Restore Defaults";
            this.btnRestoreDefaults.Click += new System.EventHandler(this.btnRestoreDefaults_Click);
            // btnOK
            this.btnOK.Location = new System.Drawing.Point(517, 707);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(90, 23);
            this.btnOK.TabIndex = 2;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // btnCancel
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(613, 707);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(84, 23);
            this.btnCancel.TabIndex = 2;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // openFileDialog1
            this.openFileDialog1.FileName = "openFileDialog1";

            this.ultraTabPageControl16.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl16.Name = "ultraTabPageControl16";
            this.ultraTabPageControl16.Size = new System.Drawing.Size(686, 668);

            this.btnExport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button;
            this.btnExport.Location = new System.Drawing.Point(144, 707);
            this.btnExport.Name = "btnExport";
            this.btnExport.Size = new System.Drawing.Size(117, 23);
            this.btnExport.TabIndex = 3;
            this.btnExport.Text = "Export...";
            this.btnImport.Location = new System.Drawing.Point(280, 707);
            this.btnImport.Name = "btnImport";
            this.btnImport.Size = new System.Drawing.Size(117, 23);
            this.btnImport.TabIndex = 4;
            this.btnImport.Text = "Import...";

            // frmApplicationSettingsView
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(712, 736);
            this.Controls.Add(this.btnImport);
            this.Controls.Add(this.btnExport);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnRestoreDefaults);
            this.Controls.Add(this.tbCntrlConfig);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(718, 768);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(718, 736);
            this.Name = "frmApplicationSettingsView";
            this.Padding = new System.Windows.Forms.Padding(10, 10, 10, 30);
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Program Settings";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(frmApplicationSettingsView_FormClosing);

            this.ultraTabPageControl10.ResumeLayout(false);
            this.panelJobManager.ResumeLayout(false);
            this.panelJobManager.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbAutomaticallyCloseJobs)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJTPETMark)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJTDefaultLen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJTSuffix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJTSubDelimiter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJTAddDelimiter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtItemSplitDelimiter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAutoRoundSuffix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAutoRoundDelimiter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbValidationInventory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnJobDateFilter)).EndInit();

            ((System.ComponentModel.ISupportInitialize)(this.txtCurrentDirectory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtInitialDirectory)).EndInit();
            this.ultraTabPageControl11.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panelCutOptimizer.ResumeLayout(false);
            this.panelCutOptimizer.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtPartialPyramidCutoff)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRawLocationCut)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAlternateOutputLocationCut)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtInputLocationCutStation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbOutputlocationCut)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbPrepullOutfeedLocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBlockingPanelLocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBar1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBlockingPanelHoleLabel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBlockingPanelLabel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPrepullHighWaterMark)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbPrintedDropLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDropLabel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBlockingPanelHoleSize)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBlockingPanelHighWater)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBlockingPanelSize)).EndInit();

            ((System.ComponentModel.ISupportInitialize)(this.cbBoardSortOptimizationNone)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDefaultProductionRunName)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTextEditor2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTextEditor1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraComboEditor1)).EndInit();
            this.ultraTabPageControl15.ResumeLayout(false);
            this.panelSaws.ResumeLayout(false);
            this.panelSaws.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtProductionReportsDirectory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbOther)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTJStrand)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTJIJoists)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTimberstrandLSL)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbParallamPSL)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMicrollamLVL)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnWasteLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnInitialOffcut)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtGuaranteedMinimumLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSawType)).EndInit();
            this.ultraTabPageControl12.ResumeLayout(false);
            this.panelLabelOperations1.ResumeLayout(false);
            this.panelLabelOperations1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLabelPrioritySettings)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnUserLabelLocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnUserLabelFlex)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelTruncationStep)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnPlotLabelLocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnPlotLabelFlex)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnPartRearGuardband)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnPartFrontGuardband)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelOverlapAllowance)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelPadding)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMaxLabelLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnIntersectionLabelFlex)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnBevelAllowance)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnAngleAllowance)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCollisonStepsIntersectionLabels)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCollisionStepsUser)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCollisionStepsLabel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbtxtDirectionRef1IntersectionLbls)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbtxtDirectionRef1User)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbtxtDirectionRef2IntersectionLbls)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTxtDirectionRef2User)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTextDirection1Plot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTextDirection2Plot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbtxtDirectionRef3IntersectionLbls)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbtxtDirRef3User)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTextDirection3Plot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbtxtDirectionRef4IntersectionLbls)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbtextDirectionRef4User)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSizeRef1IntersectionLbls)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSizeRef1UserMember)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTextDirection4Plot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSizeRef2IntersectionLbls)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSize1Plot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSizeRef2UserMember)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSizeRef3IntersectionLbls)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSize2Plot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSizeRef3UserMember)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSizeRef4IntersectionLbls)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSize3Plot)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSizeRef4UserMember)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSize4Plot)).EndInit();
            this.ultraTabPageControl13.ResumeLayout(false);
            this.panelLabelOperations2.ResumeLayout(false);
            this.panelLabelOperations2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLabelEndofCart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelLocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHoleLabelFlex)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCartLabelFlex)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnAccessoryLabelFlex)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFont4End)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFont3End)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFont2End)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFont1End)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbText4End)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbText3End)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbText2End)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbText1End)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFont4Hole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFont3Hole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFont2Hole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFont1Hole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbText4Hole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbText3Hole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbText2Hole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbText1Hole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCollisionStepsEndofCart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCollisionStepsHole)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSize4Accessory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSize3Accessory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSize2Accessory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFontSize1Accessory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTextDirection4Accessory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTextDirection3Accessory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTextDirection2Accessory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTextDirection1Accessory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCollisionStepsAccessory)).EndInit();
            this.ultraTabPageControl14.ResumeLayout(false);
            this.panelMarkingOperations.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panelOtherOperations.ResumeLayout(false);
            this.panelOtherOperations.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbWidthOrientationHousing)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRefSideHousingOperation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRefSideDrillingOperation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRefSideCutOperation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLengthOrientationHousing)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnBevelHousing)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnAngleHousing)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnPrimaryDrillingDepth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCountersinkDrillingDepth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnBevelDrilling)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnAngleDrilling)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnSawKerfWidth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnDefaultCutAngle)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnToolDiameter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnFlatRadius)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCutSpeed)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnBoardRotationHousing)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtToolID)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.panelInfeed.ResumeLayout(false);
            this.panelInfeed.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtMaxStackingLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMaxStackingHeight)).EndInit();
            this.ultraTabPageControl3.ResumeLayout(false);
            this.panelOutfeed.ResumeLayout(false);
            this.panelOutfeed.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnKickerDoorNoCart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMaxKickerDoorNumber)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grdCartDoorMapping)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grdUnitSize)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMaxBundleNumber)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnDefaultBundleNumber)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMaxProdLengthCart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grdPanelBundleMapping)).EndInit();
            this.ultraTabPageControl4.ResumeLayout(false);
            this.panelInventory.ResumeLayout(false);
            this.panelInventory.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbAlternateOutputLocationShip)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbOutputLocationShip)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSourceShipping)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSourceCut)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProcessShipping)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProcessCut)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDestinationShippingInventory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDestinationCutInventory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtInputLocationShippingInventory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDefaultSort)).EndInit();
            this.ultraTabPageControl5.ResumeLayout(false);
            this.ultraTabPageControl5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbFirstDayofWeek)).EndInit();
            this.ultraTabPageControl8.ResumeLayout(false);
            this.panelReports.ResumeLayout(false);
            this.panelReports.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLocationsInventorySummary)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLocationsInventoryReport)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLengthofSortsProduction)).EndInit();
            this.ultraTabPageControl9.ResumeLayout(false);
            this.panelLogging.ResumeLayout(false);
            this.panelLogging.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLogDirectoryLabelCollision)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLogDirectoryOptimizer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOutputLocationCutStation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAltCutLocations)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOutputLocationShipping)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAlternateLocationShipping)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbCntrlConfig)).EndInit();
            this.tbCntrlConfig.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingSourceCutConfig)).EndInit();

            this.ResumeLayout(false);
        }
    }
}
