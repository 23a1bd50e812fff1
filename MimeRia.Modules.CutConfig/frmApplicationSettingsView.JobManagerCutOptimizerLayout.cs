using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.EventBroker;
using System.IO;
using System.Security.AccessControl;
using System.Security.Policy;
using System.Security.Principal;
using Infragistics.Win;

namespace MimeRia.Modules.CutConfig
{
    public partial class frmApplicationSettingsView : Form, IApplicationSettingsView
    {
       #region Windows Form Designer generated code

        /// <summary>
        ///Initializes 
        /// </summary>
        private void InitializeComponentPart2()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem7 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem8 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem9 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem10 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem11 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem12 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem13 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton dropDownEditorButton1 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem14 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem15 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem16 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem17 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem18 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem19 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            ((System.ComponentModel.ISupportInitialize)(this.spnDefaultBundleNumber)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMaxProdLengthCart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grdPanelBundleMapping)).BeginInit();
            this.ultraTabPageControl4.SuspendLayout();
            this.panelInventory.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbAlternateOutputLocationShip)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbOutputLocationShip)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSourceShipping)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbSourceCut)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProcessShipping)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProcessCut)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDestinationShippingInventory)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDestinationCutInventory)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtInputLocationShippingInventory)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDefaultSort)).BeginInit();
            this.ultraTabPageControl5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbFirstDayofWeek)).BeginInit();
            this.ultraTabPageControl8.SuspendLayout();
            this.panelReports.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLocationsInventorySummary)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLocationsInventoryReport)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLengthofSortsProduction)).BeginInit();
            this.ultraTabPageControl9.SuspendLayout();
            this.panelLogging.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLogDirectoryLabelCollision)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLogDirectoryOptimizer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOutputLocationCutStation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAltCutLocations)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOutputLocationShipping)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAlternateLocationShipping)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbCntrlConfig)).BeginInit();
            this.tbCntrlConfig.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingSourceCutConfig)).BeginInit();
            this.SuspendLayout();
            // 
            // cntrlInputLocationCutStation
            // 
            this.cntrlInputLocationCutStation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cntrlInputLocationCutStation.Location = new System.Drawing.Point(442, 429);
            this.cntrlInputLocationCutStation.Name = "cntrlInputLocationCutStation";
            this.cntrlInputLocationCutStation.Size = new System.Drawing.Size(152, 169);
            this.cntrlInputLocationCutStation.TabIndex = 80;
            this.cntrlInputLocationCutStation.Visible = false;
            // 
            // cntrlLabelPriority
            // 
            this.cntrlLabelPriority.Location = new System.Drawing.Point(486, 217);
            this.cntrlLabelPriority.Name = "cntrlLabelPriority";
            this.cntrlLabelPriority.Size = new System.Drawing.Size(150, 150);
            this.cntrlLabelPriority.TabIndex = 146;
            this.cntrlLabelPriority.Visible = false;
            // 
            // cntrlCollisionStepsIntersectionLabel
            // 
            this.cntrlCollisionStepsIntersectionLabel.Location = new System.Drawing.Point(175, 216);
            this.cntrlCollisionStepsIntersectionLabel.Name = "cntrlCollisionStepsIntersectionLabel";
            this.cntrlCollisionStepsIntersectionLabel.Size = new System.Drawing.Size(134, 103);
            this.cntrlCollisionStepsIntersectionLabel.TabIndex = 145;
            this.cntrlCollisionStepsIntersectionLabel.Visible = false;
            // 
            // cntrlCollisionStepsUserLabel
            // 
            this.cntrlCollisionStepsUserLabel.Location = new System.Drawing.Point(326, 413);
            this.cntrlCollisionStepsUserLabel.Name = "cntrlCollisionStepsUserLabel";
            this.cntrlCollisionStepsUserLabel.Size = new System.Drawing.Size(134, 179);
            this.cntrlCollisionStepsUserLabel.TabIndex = 144;
            this.cntrlCollisionStepsUserLabel.Visible = false;
            // 
            // cntrlCollisionStepsPlotLabel
            // 
            this.cntrlCollisionStepsPlotLabel.Location = new System.Drawing.Point(40, 372);
            this.cntrlCollisionStepsPlotLabel.Name = "cntrlCollisionStepsPlotLabel";
            this.cntrlCollisionStepsPlotLabel.Size = new System.Drawing.Size(136, 109);
            this.cntrlCollisionStepsPlotLabel.TabIndex = 143;
            this.cntrlCollisionStepsPlotLabel.Visible = false;
            // 
            // cntrlCollisionStepsEndofCarts
            // 
            this.cntrlCollisionStepsEndofCarts.Location = new System.Drawing.Point(419, 68);
            this.cntrlCollisionStepsEndofCarts.Name = "cntrlCollisionStepsEndofCarts";
            this.cntrlCollisionStepsEndofCarts.Size = new System.Drawing.Size(134, 103);
            this.cntrlCollisionStepsEndofCarts.TabIndex = 136;
            this.cntrlCollisionStepsEndofCarts.Visible = false;
            // 
            // cntrlCollisionStepsHoleLabel
            // 
            this.cntrlCollisionStepsHoleLabel.Location = new System.Drawing.Point(439, 277);
            this.cntrlCollisionStepsHoleLabel.Name = "cntrlCollisionStepsHoleLabel";
            this.cntrlCollisionStepsHoleLabel.Size = new System.Drawing.Size(134, 103);
            this.cntrlCollisionStepsHoleLabel.TabIndex = 135;
            this.cntrlCollisionStepsHoleLabel.Visible = false;
            // 
            // cntrlCollisionStepsAccessoryLabel
            // 
            this.cntrlCollisionStepsAccessoryLabel.Location = new System.Drawing.Point(183, 250);
            this.cntrlCollisionStepsAccessoryLabel.Name = "cntrlCollisionStepsAccessoryLabel";
            this.cntrlCollisionStepsAccessoryLabel.Size = new System.Drawing.Size(134, 103);
            this.cntrlCollisionStepsAccessoryLabel.TabIndex = 134;
            this.cntrlCollisionStepsAccessoryLabel.Visible = false;
            // 
            // cntrlInputLocationShipping
            // 
            this.cntrlInputLocationShipping.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cntrlInputLocationShipping.Location = new System.Drawing.Point(226, 440);
            this.cntrlInputLocationShipping.Name = "cntrlInputLocationShipping";
            this.cntrlInputLocationShipping.Size = new System.Drawing.Size(152, 169);
            this.cntrlInputLocationShipping.TabIndex = 47;
            this.cntrlInputLocationShipping.Visible = false;
            // 
            // cntrlLocationsInventorySummary
            // 
            this.cntrlLocationsInventorySummary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cntrlLocationsInventorySummary.Location = new System.Drawing.Point(119, 361);
            this.cntrlLocationsInventorySummary.Name = "cntrlLocationsInventorySummary";
            this.cntrlLocationsInventorySummary.Size = new System.Drawing.Size(159, 171);
            this.cntrlLocationsInventorySummary.TabIndex = 41;
            this.cntrlLocationsInventorySummary.Visible = false;
            // 
            // cntrlLocationsInventoryReport
            // 
            this.cntrlLocationsInventoryReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.cntrlLocationsInventoryReport.Location = new System.Drawing.Point(381, 387);
            this.cntrlLocationsInventoryReport.Name = "cntrlLocationsInventoryReport";
            this.cntrlLocationsInventoryReport.Size = new System.Drawing.Size(158, 171);
            this.cntrlLocationsInventoryReport.TabIndex = 41;
            this.cntrlLocationsInventoryReport.Visible = false;
            // 
            // ultraTabPageControl10
            // 
            this.ultraTabPageControl10.Controls.Add(this.panelJobManager);
            this.ultraTabPageControl10.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl10.Name = "ultraTabPageControl10";
            this.ultraTabPageControl10.Size = new System.Drawing.Size(688, 650);
            // 
            // panelJobManager
            // 
            this.panelJobManager.BackColor = System.Drawing.Color.White;
            this.panelJobManager.Controls.Add(this.cbAutomaticallyCloseJobs);
            this.panelJobManager.Controls.Add(this.lblAutomaticallyCloseJobs);
            this.panelJobManager.Controls.Add(this.ultraLabel73);
            this.panelJobManager.Controls.Add(this.lblWorkflowOption);
            this.panelJobManager.Controls.Add(this.txtJTPETMark);
            this.panelJobManager.Controls.Add(this.txtJTDefaultLen);
            this.panelJobManager.Controls.Add(this.txtJTSuffix);
            this.panelJobManager.Controls.Add(this.txtJTSubDelimiter);
            this.panelJobManager.Controls.Add(this.txtJTAddDelimiter);
            this.panelJobManager.Controls.Add(this.txtItemSplitDelimiter);
            this.panelJobManager.Controls.Add(this.txtAutoRoundSuffix);
            this.panelJobManager.Controls.Add(this.txtAutoRoundDelimiter);
            this.panelJobManager.Controls.Add(this.ultraLabel71);
            this.panelJobManager.Controls.Add(this.ultraLabel70);
            this.panelJobManager.Controls.Add(this.ultraLabel66);
            this.panelJobManager.Controls.Add(this.ultraLabel61);
            this.panelJobManager.Controls.Add(this.ultraLabel51);
            this.panelJobManager.Controls.Add(this.ultraLabel50);
            this.panelJobManager.Controls.Add(this.ultraLabel49);
            this.panelJobManager.Controls.Add(this.ultraLabel48);
            this.panelJobManager.Controls.Add(this.ultraLabel47);
            this.panelJobManager.Controls.Add(this.ultraLabel46);
            this.panelJobManager.Controls.Add(this.ckkbxImportFromLastDirectory);
            this.panelJobManager.Controls.Add(this.cbValidationInventory);
            this.panelJobManager.Controls.Add(this.spnJobDateFilter);
            this.panelJobManager.Controls.Add(this.btnInitialDirectory);
            this.panelJobManager.Controls.Add(this.btnCurrentDirectory);
            this.panelJobManager.Controls.Add(this.lblJobDateFilter);
            this.panelJobManager.Controls.Add(this.ultraLabel65);
            this.panelJobManager.Controls.Add(this.lblDisplay);
            this.panelJobManager.Controls.Add(this.lblValidationInventory);
            this.panelJobManager.Controls.Add(this.txtCurrentDirectory);
            this.panelJobManager.Controls.Add(this.txtInitialDirectory);
            this.panelJobManager.Controls.Add(this.lblCurrentDirectory);
            this.panelJobManager.Controls.Add(this.lblInitialDirectory);
            this.panelJobManager.Controls.Add(this.ultraLabel57);
            this.panelJobManager.Controls.Add(this.lblImportingOptions);
            this.panelJobManager.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelJobManager.Location = new System.Drawing.Point(0, 0);
            this.panelJobManager.Name = "panelJobManager";
            this.panelJobManager.Size = new System.Drawing.Size(688, 650);
            this.panelJobManager.TabIndex = 0;
            // 
            // cbAutomaticallyCloseJobs
            // 
            this.cbAutomaticallyCloseJobs.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAutomaticallyCloseJobs.Location = new System.Drawing.Point(180, 561);
            this.cbAutomaticallyCloseJobs.Margin = new System.Windows.Forms.Padding(2);
            this.cbAutomaticallyCloseJobs.Name = "cbAutomaticallyCloseJobs";
            this.cbAutomaticallyCloseJobs.Size = new System.Drawing.Size(159, 21);
            this.cbAutomaticallyCloseJobs.TabIndex = 72;
            // 
            // appearance1
            // 
            appearance1.ForeColor = System.Drawing.SystemColors.MenuText;
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblAutomaticallyCloseJobs.Appearance = appearance1;
            this.lblAutomaticallyCloseJobs.Location = new System.Drawing.Point(35, 559);
            this.lblAutomaticallyCloseJobs.Name = "lblAutomaticallyCloseJobs";
            this.lblAutomaticallyCloseJobs.Size = new System.Drawing.Size(140, 23);
            this.lblAutomaticallyCloseJobs.TabIndex = 71;
            this.lblAutomaticallyCloseJobs.Text = "Automatically Close Jobs";
            // 
            // appearance2
            // 
            appearance2.BackColor = System.Drawing.Color.Gray;
            appearance2.BackColor2 = System.Drawing.Color.Silver;
            appearance2.TextHAlignAsString = "Center";
            appearance2.TextVAlignAsString = "Middle";
            this.ultraLabel73.Appearance = appearance2;
            this.ultraLabel73.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraLabel73.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraLabel73.Location = new System.Drawing.Point(122, 532);
            this.ultraLabel73.Name = "ultraLabel73";
            this.ultraLabel73.Size = new System.Drawing.Size(540, 1);
            this.ultraLabel73.TabIndex = 70;
            this.ultraLabel73.Text = "ultraLabel1";
            // 
            // appearance3
            // 
            appearance3.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblWorkflowOption.Appearance = appearance3;
            this.lblWorkflowOption.Location = new System.Drawing.Point(18, 520);
            this.lblWorkflowOption.Name = "lblWorkflowOption";
            this.lblWorkflowOption.Size = new System.Drawing.Size(101, 23);
            this.lblWorkflowOption.TabIndex = 69;
            this.lblWorkflowOption.Text = "Workflow Options";
            // 
            // txtJTPETMark
            // 
            this.txtJTPETMark.Location = new System.Drawing.Point(109, 480);
            this.txtJTPETMark.Margin = new System.Windows.Forms.Padding(2);
            this.txtJTPETMark.Name = "txtJTPETMark";
            this.txtJTPETMark.Size = new System.Drawing.Size(44, 21);
            this.txtJTPETMark.TabIndex = 68;
            this.txtJTPETMark.Leave += new System.EventHandler(this.txtJTPETMark_Leave);
            // 
            // txtJTDefaultLen
            // 
            this.txtJTDefaultLen.Location = new System.Drawing.Point(223, 445);
            this.txtJTDefaultLen.Margin = new System.Windows.Forms.Padding(2);
            this.txtJTDefaultLen.Name = "txtJTDefaultLen";
            this.txtJTDefaultLen.Size = new System.Drawing.Size(44, 21);
            this.txtJTDefaultLen.TabIndex = 67;
            this.txtJTDefaultLen.Leave += new System.EventHandler(this.txtJTDefaultLen_Leave);
            // 
            // txtJTSuffix
            // 
            this.txtJTSuffix.Location = new System.Drawing.Point(223, 416);
            this.txtJTSuffix.Margin = new System.Windows.Forms.Padding(2);
            this.txtJTSuffix.Name = "txtJTSuffix";
            this.txtJTSuffix.Size = new System.Drawing.Size(44, 21);
            this.txtJTSuffix.TabIndex = 66;
            this.txtJTSuffix.Leave += new System.EventHandler(this.txtJTSuffix_Leave);
            // 
            // txtJTSubDelimiter
            // 
            this.txtJTSubDelimiter.Location = new System.Drawing.Point(223, 387);
            this.txtJTSubDelimiter.Margin = new System.Windows.Forms.Padding(2);
            this.txtJTSubDelimiter.Name = "txtJTSubDelimiter";
            this.txtJTSubDelimiter.Size = new System.Drawing.Size(44, 21);
            this.txtJTSubDelimiter.TabIndex = 65;
            this.txtJTSubDelimiter.Leave += new System.EventHandler(this.txtJTSubDelimiter_Leave);
            // 
            // txtJTAddDelimiter
            // 
            this.txtJTAddDelimiter.Location = new System.Drawing.Point(223, 358);
            this.txtJTAddDelimiter.Margin = new System.Windows.Forms.Padding(2);
            this.txtJTAddDelimiter.Name = "txtJTAddDelimiter";
            this.txtJTAddDelimiter.Size = new System.Drawing.Size(44, 21);
            this.txtJTAddDelimiter.TabIndex = 64;
            this.txtJTAddDelimiter.Leave += new System.EventHandler(this.txtJTAddDelimiter_Leave);
            // 
            // txtItemSplitDelimiter
            // 
            this.txtItemSplitDelimiter.Location = new System.Drawing.Point(223, 327);
            this.txtItemSplitDelimiter.Margin = new System.Windows.Forms.Padding(2);
            this.txtItemSplitDelimiter.Name = "txtItemSplitDelimiter";
            this.txtItemSplitDelimiter.Size = new System.Drawing.Size(44, 21);
            this.txtItemSplitDelimiter.TabIndex = 63;
            this.txtItemSplitDelimiter.Leave += new System.EventHandler(this.txtItemSplitDelimiter_Leave);
            // 
            // txtAutoRoundSuffix
            // 
            this.txtAutoRoundSuffix.Location = new System.Drawing.Point(223, 296);
            this.txtAutoRoundSuffix.Margin = new System.Windows.Forms.Padding(2);
            this.txtAutoRoundSuffix.Name = "txtAutoRoundSuffix";
            this.txtAutoRoundSuffix.Size = new System.Drawing.Size(44, 21);
            this.txtAutoRoundSuffix.TabIndex = 62;
            this.txtAutoRoundSuffix.Leave += new System.EventHandler(this.txtAutoRoundSuffix_Leave);
            // 
            // txtAutoRoundDelimiter
            // 
            this.txtAutoRoundDelimiter.Location = new System.Drawing.Point(223, 267);
            this.txtAutoRoundDelimiter.Margin = new System.Windows.Forms.Padding(2);
            this.txtAutoRoundDelimiter.Name = "txtAutoRoundDelimiter";
            this.txtAutoRoundDelimiter.Size = new System.Drawing.Size(44, 21);
            this.txtAutoRoundDelimiter.TabIndex = 61;
            this.txtAutoRoundDelimiter.Leave += new System.EventHandler(this.txtAutoRoundDelimiter_Leave);
            // 
            // appearance4
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.ultraLabel71.Appearance = appearance4;
            this.ultraLabel71.Location = new System.Drawing.Point(35, 479);
            this.ultraLabel71.Name = "ultraLabel71";
            this.ultraLabel71.Size = new System.Drawing.Size(183, 23);
            this.ultraLabel71.TabIndex = 60;
            this.ultraLabel71.Text = "PET Mark";
            // 
            // appearance5
            // 
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.ultraLabel70.Appearance = appearance5;
            this.ultraLabel70.Location = new System.Drawing.Point(35, 326);
            this.ultraLabel70.Name = "ultraLabel70";
            this.ultraLabel70.Size = new System.Drawing.Size(183, 23);
            this.ultraLabel70.TabIndex = 59;
            this.ultraLabel70.Text = "Item Split Plot Label Delimiter";
            // 
            // appearance6
            // 
            appearance6.TextHAlignAsString = "Left";
            appearance6.TextVAlignAsString = "Middle";
            this.ultraLabel66.Appearance = appearance6;
            this.ultraLabel66.Location = new System.Drawing.Point(35, 295);
            this.ultraLabel66.Name = "ultraLabel66";
            this.ultraLabel66.Size = new System.Drawing.Size(183, 23);
            this.ultraLabel66.TabIndex = 58;
            this.ultraLabel66.Text = "Auto Rounding Plot Label Suffix";
            // 
            // appearance7
            // 
            appearance7.TextHAlignAsString = "Left";
            appearance7.TextVAlignAsString = "Middle";
            this.ultraLabel61.Appearance = appearance7;
            this.ultraLabel61.Location = new System.Drawing.Point(35, 266);
            this.ultraLabel61.Name = "ultraLabel61";
            this.ultraLabel61.Size = new System.Drawing.Size(183, 23);
            this.ultraLabel61.TabIndex = 57;
            this.ultraLabel61.Text = "Auto Rounding Plot Label Delimiter";
            // 
            // appearance8
            // 
            appearance8.TextHAlignAsString = "Left";
            appearance8.TextVAlignAsString = "Middle";
            this.ultraLabel51.Appearance = appearance8;
            this.ultraLabel51.Location = new System.Drawing.Point(35, 444);
            this.ultraLabel51.Name = "ultraLabel51";
            this.ultraLabel51.Size = new System.Drawing.Size(169, 23);
            this.ultraLabel51.TabIndex = 56;
            this.ultraLabel51.Text = "Job Trim Default Length";
            // 
            // appearance9
            // 
            appearance9.TextHAlignAsString = "Left";
            appearance9.TextVAlignAsString = "Middle";
            this.ultraLabel50.Appearance = appearance9;
            this.ultraLabel50.Location = new System.Drawing.Point(35, 415);
            this.ultraLabel50.Name = "ultraLabel50";
            this.ultraLabel50.Size = new System.Drawing.Size(169, 23);
            this.ultraLabel50.TabIndex = 55;
            this.ultraLabel50.Text = "Job Trim Plot Label Suffix";
            // 
            // appearance10
            // 
            appearance10.TextHAlignAsString = "Left";
            appearance10.TextVAlignAsString = "Middle";
            this.ultraLabel49.Appearance = appearance10;
            this.ultraLabel49.Location = new System.Drawing.Point(35, 386);
            this.ultraLabel49.Name = "ultraLabel49";
            this.ultraLabel49.Size = new System.Drawing.Size(169, 23);
            this.ultraLabel49.TabIndex = 54;
            this.ultraLabel49.Text = "Job Trim (-) Plot Label Delimiter";
            // 
            // appearance11
            // 
            appearance11.TextHAlignAsString = "Left";
            appearance11.TextVAlignAsString = "Middle";
            this.ultraLabel48.Appearance = appearance11;
            this.ultraLabel48.Location = new System.Drawing.Point(35, 357);
            this.ultraLabel48.Name = "ultraLabel48";
            this.ultraLabel48.Size = new System.Drawing.Size(169, 23);
            this.ultraLabel48.TabIndex = 53;
            this.ultraLabel48.Text = "Job Trim (+) Plot Label Delimiter";
            // 
            // appearance12
            // 
            appearance12.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance12.TextHAlignAsString = "Left";
            appearance12.TextVAlignAsString = "Middle";
            this.ultraLabel47.Appearance = appearance12;
            this.ultraLabel47.Location = new System.Drawing.Point(18, 237);
            this.ultraLabel47.Name = "ultraLabel47";
            this.ultraLabel47.Size = new System.Drawing.Size(101, 23);
            this.ultraLabel47.TabIndex = 52;
            this.ultraLabel47.Text = "Edit Material List";
            // 
            // appearance13
            // 
            appearance13.BackColor = System.Drawing.Color.Gray;
            appearance13.BackColor2 = System.Drawing.Color.Silver;
            appearance13.TextHAlignAsString = "Center";
            appearance13.TextVAlignAsString = "Middle";
            this.ultraLabel46.Appearance = appearance13;
            this.ultraLabel46.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraLabel46.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraLabel46.Location = new System.Drawing.Point(125, 250);
            this.ultraLabel46.Name = "ultraLabel46";
            this.ultraLabel46.Size = new System.Drawing.Size(540, 1);
            this.ultraLabel46.TabIndex = 51;
            this.ultraLabel46.Text = "ultraLabel1";
            // 
            // ckkbxImportFromLastDirectory
            // 
            this.ckkbxImportFromLastDirectory.Location = new System.Drawing.Point(35, 104);
            this.ckkbxImportFromLastDirectory.Name = "ckkbxImportFromLastDirectory";
            this.ckkbxImportFromLastDirectory.Size = new System.Drawing.Size(288, 20);
            this.ckkbxImportFromLastDirectory.TabIndex = 50;
            this.ckkbxImportFromLastDirectory.Text = "Import from Current Directory";
            // 
            // cbValidationInventory
            // 
            this.cbValidationInventory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "Inventory";
            valueListItem1.DisplayText = "Inventory";
            this.cbValidationInventory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1});
            this.cbValidationInventory.Location = new System.Drawing.Point(242, 139);
            this.cbValidationInventory.Margin = new System.Windows.Forms.Padding(2);
            this.cbValidationInventory.Name = "cbValidationInventory";
            this.cbValidationInventory.Size = new System.Drawing.Size(144, 21);
            this.cbValidationInventory.TabIndex = 48;
            // 
            // spnJobDateFilter
            // 
            this.spnJobDateFilter.Location = new System.Drawing.Point(194, 198);
            this.spnJobDateFilter.MaxValue = 60;
            this.spnJobDateFilter.MinValue = 1;
            this.spnJobDateFilter.Name = "spnJobDateFilter";
            this.spnJobDateFilter.PromptChar = ' ';
            this.spnJobDateFilter.Size = new System.Drawing.Size(67, 21);
            this.spnJobDateFilter.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnJobDateFilter.TabIndex = 45;
            // 
            // btnInitialDirectory
            // 
            this.btnInitialDirectory.Location = new System.Drawing.Point(392, 45);
            this.btnInitialDirectory.Name = "btnInitialDirectory";
            this.btnInitialDirectory.Size = new System.Drawing.Size(25, 23);
            this.btnInitialDirectory.TabIndex = 44;
            this.btnInitialDirectory.Text = "...";
            this.btnInitialDirectory.Click += new System.EventHandler(this.btnInitialDirectory_Click);
            // 
            // btnCurrentDirectory
            // 
            this.btnCurrentDirectory.Location = new System.Drawing.Point(392, 74);
            this.btnCurrentDirectory.Name = "btnCurrentDirectory";
            this.btnCurrentDirectory.Size = new System.Drawing.Size(25, 23);
            this.btnCurrentDirectory.TabIndex = 43;
            this.btnCurrentDirectory.Text = "...";
            this.btnCurrentDirectory.Click += new System.EventHandler(this.btnCurrentDirectory_Click);
            // 
            // appearance14
            // 
            appearance14.TextHAlignAsString = "Left";
            appearance14.TextVAlignAsString = "Middle";
            this.lblJobDateFilter.Appearance = appearance14;
            this.lblJobDateFilter.Location = new System.Drawing.Point(35, 196);
            this.lblJobDateFilter.Name = "lblJobDateFilter";
            this.lblJobDateFilter.Size = new System.Drawing.Size(153, 23);
            this.lblJobDateFilter.TabIndex = 41;
            this.lblJobDateFilter.Text = "Job Date Filter (# of months)";
            // 
            // appearance15
            // 
            appearance15.BackColor = System.Drawing.Color.Gray;
            appearance15.BackColor2 = System.Drawing.Color.Silver;
            appearance15.TextHAlignAsString = "Center";
            appearance15.TextVAlignAsString = "Middle";
            this.ultraLabel65.Appearance = appearance15;
            this.ultraLabel65.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraLabel65.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraLabel65.Location = new System.Drawing.Point(82, 178);
            this.ultraLabel65.Name = "ultraLabel65";
            this.ultraLabel65.Size = new System.Drawing.Size(583, 1);
            this.ultraLabel65.TabIndex = 40;
            this.ultraLabel65.Text = "ultraLabel1";
            // 
            // appearance16
            // 
            appearance16.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance16.TextHAlignAsString = "Left";
            appearance16.TextVAlignAsString = "Middle";
            this.lblDisplay.Appearance = appearance16;
            this.lblDisplay.Location = new System.Drawing.Point(18, 167);
            this.lblDisplay.Name = "lblDisplay";
            this.lblDisplay.Size = new System.Drawing.Size(101, 23);
            this.lblDisplay.TabIndex = 39;
            this.lblDisplay.Text = "Display";
            // 
            // appearance17
            // 
            appearance17.TextHAlignAsString = "Left";
            appearance17.TextVAlignAsString = "Middle";
            this.lblValidationInventory.Appearance = appearance17;
            this.lblValidationInventory.Location = new System.Drawing.Point(35, 139);
            this.lblValidationInventory.Name = "lblValidationInventory";
            this.lblValidationInventory.Size = new System.Drawing.Size(106, 23);
            this.lblValidationInventory.TabIndex = 37;
            this.lblValidationInventory.Text = "Validation Inventory";
            // 
            // txtCurrentDirectory
            // 
            this.txtCurrentDirectory.Location = new System.Drawing.Point(133, 75);
            this.txtCurrentDirectory.Name = "txtCurrentDirectory";
            this.txtCurrentDirectory.ReadOnly = true;
            this.txtCurrentDirectory.Size = new System.Drawing.Size(253, 21);
            this.txtCurrentDirectory.TabIndex = 26;
            // 
            // txtInitialDirectory
            // 
            this.txtInitialDirectory.Location = new System.Drawing.Point(133, 46);
            this.txtInitialDirectory.Name = "txtInitialDirectory";
            this.txtInitialDirectory.ReadOnly = true;
            this.txtInitialDirectory.Size = new System.Drawing.Size(253, 21);
            this.txtInitialDirectory.TabIndex = 27;
            // 
            // appearance18
            // 
            appearance18.TextHAlignAsString = "Left";
            appearance18.TextVAlignAsString = "Middle";
            this.lblCurrentDirectory.Appearance = appearance18;
            this.lblCurrentDirectory.Location = new System.Drawing.Point(35, 75);
            this.lblCurrentDirectory.Name = "lblCurrentDirectory";
            this.lblCurrentDirectory.Size = new System.Drawing.Size(142, 23);
            this.lblCurrentDirectory.TabIndex = 24;
            this.lblCurrentDirectory.Text = "Current Directory";
            // 
            // appearance19
            // 
            appearance19.TextHAlignAsString = "Left";
            appearance19.TextVAlignAsString = "Middle";
            this.lblInitialDirectory.Appearance = appearance19;
            this.lblInitialDirectory.Location = new System.Drawing.Point(35, 46);
            this.lblInitialDirectory.Name = "lblInitialDirectory";
            this.lblInitialDirectory.Size = new System.Drawing.Size(142, 23);
            this.lblInitialDirectory.TabIndex = 25;
            this.lblInitialDirectory.Text = "Initial Directory";
            // 
            // appearance20
            // 
            appearance20.BackColor = System.Drawing.Color.Gray;
            appearance20.BackColor2 = System.Drawing.Color.Silver;
            appearance20.TextHAlignAsString = "Center";
            appearance20.TextVAlignAsString = "Middle";
            this.ultraLabel57.Appearance = appearance20;
            this.ultraLabel57.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraLabel57.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraLabel57.Location = new System.Drawing.Point(122, 29);
            this.ultraLabel57.Name = "ultraLabel57";
            this.ultraLabel57.Size = new System.Drawing.Size(543, 1);
            this.ultraLabel57.TabIndex = 15;
            this.ultraLabel57.Text = "ultraLabel1";
            // 
            // appearance21
            // 
            appearance21.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance21.TextHAlignAsString = "Left";
            appearance21.TextVAlignAsString = "Middle";
            this.lblImportingOptions.Appearance = appearance21;
            this.lblImportingOptions.Location = new System.Drawing.Point(18, 17);
            this.lblImportingOptions.Name = "lblImportingOptions";
            this.lblImportingOptions.Size = new System.Drawing.Size(101, 23);
            this.lblImportingOptions.TabIndex = 14;
            this.lblImportingOptions.Text = "Importing Options";
            // 
            // ultraTabPageControl11
            // 
            this.ultraTabPageControl11.Controls.Add(this.panel1);
            this.ultraTabPageControl11.Location = new System.Drawing.Point(1, 43);
            this.ultraTabPageControl11.Name = "ultraTabPageControl11";
            this.ultraTabPageControl11.Size = new System.Drawing.Size(688, 650);
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Transparent;
            this.panel1.Controls.Add(this.panelCutOptimizer);
            this.panel1.Controls.Add(this.ultraTextEditor2);
            this.panel1.Controls.Add(this.ultraLabel4);
            this.panel1.Controls.Add(this.ultraCheckEditor4);
            this.panel1.Controls.Add(this.ultraCheckEditor3);
            this.panel1.Controls.Add(this.ultraCheckEditor2);
            this.panel1.Controls.Add(this.ultraCheckEditor1);
            this.panel1.Controls.Add(this.ultraTextEditor1);
            this.panel1.Controls.Add(this.ultraLabel3);
            this.panel1.Controls.Add(this.ultraComboEditor1);
            this.panel1.Controls.Add(this.ultraLabel2);
            this.panel1.Controls.Add(this.ultraLabel1);
            this.panel1.Controls.Add(this.lblBatchingOptions);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(688, 650);
            this.panel1.TabIndex = 0;
            // 
            // panelCutOptimizer
            // 
            this.panelCutOptimizer.BackColor = System.Drawing.Color.White;
            this.panelCutOptimizer.Controls.Add(this.txtPartialPyramidCutoff);
            this.panelCutOptimizer.Controls.Add(this.lblPartialPyramidCutoff);
            this.panelCutOptimizer.Controls.Add(this.cbRawLocationCut);
            this.panelCutOptimizer.Controls.Add(this.lblRawLocationCut);
            this.panelCutOptimizer.Controls.Add(this.cbAlternateOutputLocationCut);
            this.panelCutOptimizer.Controls.Add(this.lblAlternateOutputCut);
            this.panelCutOptimizer.Controls.Add(this.cntrlInputLocationCutStation);
            this.panelCutOptimizer.Controls.Add(this.txtInputLocationCutStation);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel45);
            this.panelCutOptimizer.Controls.Add(this.cbOutputlocationCut);
            this.panelCutOptimizer.Controls.Add(this.lblOutputLocationCut);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel44);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel43);
            this.panelCutOptimizer.Controls.Add(this.cbPrepullOutfeedLocation);
            this.panelCutOptimizer.Controls.Add(this.cbBlockingPanelLocation);
            this.panelCutOptimizer.Controls.Add(this.trackBar1);
            this.panelCutOptimizer.Controls.Add(this.txtBlockingPanelHoleLabel);
            this.panelCutOptimizer.Controls.Add(this.txtBlockingPanelLabel);
            this.panelCutOptimizer.Controls.Add(this.txtPrepullHighWaterMark);
            this.panelCutOptimizer.Controls.Add(this.lblPrepullHighWaterMark);
            this.panelCutOptimizer.Controls.Add(this.lblPrepullOutfeedLocation);
            this.panelCutOptimizer.Controls.Add(this.ckbxAllowPrepulls);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel30);
            this.panelCutOptimizer.Controls.Add(this.lblPrepullOptions);
            this.panelCutOptimizer.Controls.Add(this.cbPrintedDropLength);
            this.panelCutOptimizer.Controls.Add(this.lblPrintedDropLength);
            this.panelCutOptimizer.Controls.Add(this.txtDropLabel);
            this.panelCutOptimizer.Controls.Add(this.lblDropLabel);
            this.panelCutOptimizer.Controls.Add(this.ckbxEnablePrintingDrops);
            this.panelCutOptimizer.Controls.Add(this.ckbxEnableDropRounding);
            this.panelCutOptimizer.Controls.Add(this.ckbxPlaceDropsBoardFront);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel26);
            this.panelCutOptimizer.Controls.Add(this.lblDropsOptions);
            this.panelCutOptimizer.Controls.Add(this.lblBlockingPanelHolesLabel);
            this.panelCutOptimizer.Controls.Add(this.lblBlockingPanelLabel);
            this.panelCutOptimizer.Controls.Add(this.ckbxEnablePrintingBlockingPanels);
            this.panelCutOptimizer.Controls.Add(this.txtBlockingPanelHoleSize);
            this.panelCutOptimizer.Controls.Add(this.lblBlockingPanelHoleSize);
            this.panelCutOptimizer.Controls.Add(this.ckbxAddHolesToBlocking);
            this.panelCutOptimizer.Controls.Add(this.txtBlockingPanelHighWater);
            this.panelCutOptimizer.Controls.Add(this.lblBlockingPanelHighWaterMark);
            this.panelCutOptimizer.Controls.Add(this.txtBlockingPanelSize);
            this.panelCutOptimizer.Controls.Add(this.lblBlockingPanelOutfeedLocation);
            this.panelCutOptimizer.Controls.Add(this.lblBlockinPanelSize);
            this.panelCutOptimizer.Controls.Add(this.ckbxOther);
            this.panelCutOptimizer.Controls.Add(this.ckbxTJRim);
            this.panelCutOptimizer.Controls.Add(this.ckbxTJIJoist);
            this.panelCutOptimizer.Controls.Add(this.ckbxTimberstrand);
            this.panelCutOptimizer.Controls.Add(this.ckbxParallam);
            this.panelCutOptimizer.Controls.Add(this.ckbxMicrollam);
            this.panelCutOptimizer.Controls.Add(this.lblEnableCuttingBlocking);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel17);
            this.panelCutOptimizer.Controls.Add(this.lblBlockingPanelOptions);
            this.panelCutOptimizer.Controls.Add(this.btnAdvanced);
            this.panelCutOptimizer.Controls.Add(this.cbBoardSortOptimizationNone);
            this.panelCutOptimizer.Controls.Add(this.ckbxEnableSmartPyramid);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel23);
            this.panelCutOptimizer.Controls.Add(this.lblBoardLengthPreference);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel11);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel10);
            this.panelCutOptimizer.Controls.Add(this.ckbxUseProductionRules);
            this.panelCutOptimizer.Controls.Add(this.ckbxCommitInsuffNonCut);
            this.panelCutOptimizer.Controls.Add(this.txtDefaultProductionRunName);
            this.panelCutOptimizer.Controls.Add(this.lblDefaultProductionRunName);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel5);
            this.panelCutOptimizer.Controls.Add(this.ultraLabel9);
            this.panelCutOptimizer.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelCutOptimizer.Location = new System.Drawing.Point(0, 0);
            this.panelCutOptimizer.Margin = new System.Windows.Forms.Padding(2);
            this.panelCutOptimizer.Name = "panelCutOptimizer";
            this.panelCutOptimizer.Size = new System.Drawing.Size(688, 650);
            this.panelCutOptimizer.TabIndex = 14;
            // 
            // txtPartialPyramidCutoff
            // 
            this.txtPartialPyramidCutoff.Location = new System.Drawing.Point(600, 189);
            this.txtPartialPyramidCutoff.Margin = new System.Windows.Forms.Padding(2);
            this.txtPartialPyramidCutoff.Name = "txtPartialPyramidCutoff";
            this.txtPartialPyramidCutoff.Size = new System.Drawing.Size(67, 21);
            this.txtPartialPyramidCutoff.TabIndex = 86;
            this.txtPartialPyramidCutoff.Leave += new System.EventHandler(this.txtPartialPyramidCutoff_Leave);
            // 
            // appearance22
            // 
            appearance22.TextHAlignAsString = "Left";
            appearance22.TextVAlignAsString = "Middle";
            this.lblPartialPyramidCutoff.Appearance = appearance22;
            this.lblPartialPyramidCutoff.Location = new System.Drawing.Point(429, 188);
            this.lblPartialPyramidCutoff.Margin = new System.Windows.Forms.Padding(2);
            this.lblPartialPyramidCutoff.Name = "lblPartialPyramidCutoff";
            this.lblPartialPyramidCutoff.Size = new System.Drawing.Size(162, 23);
            this.lblPartialPyramidCutoff.TabIndex = 85;
            this.lblPartialPyramidCutoff.Text = "Partial Pyramid Cutoff (ft/in)";
            this.lblPartialPyramidCutoff.Leave += new System.EventHandler(this.txtPartialPyramidCutoff_Leave);
            // 
            // cbRawLocationCut
            // 
            this.cbRawLocationCut.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem2.DataValue = "Raw";
            valueListItem2.DisplayText = "Raw";
            valueListItem3.DataValue = "Infeed";
            valueListItem3.DisplayText = "Infeed";
            valueListItem4.DataValue = "Drops";
            valueListItem4.DisplayText = "Drops";
            valueListItem5.DataValue = "BPOutfeed";
            valueListItem5.DisplayText = "BPOutfeed";
            valueListItem6.DataValue = "CutPieces";
            valueListItem6.DisplayText = "CutPieces";
            valueListItem7.DataValue = "PrepullOutfeed";
            valueListItem7.DisplayText = "PrepullOutfeed";
            this.cbRawLocationCut.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem2,
            valueListItem3,
            valueListItem4,
            valueListItem5,
            valueListItem6,
            valueListItem7});
            this.cbRawLocationCut.Location = new System.Drawing.Point(217, 188);
            this.cbRawLocationCut.Margin = new System.Windows.Forms.Padding(5);
            this.cbRawLocationCut.Name = "cbRawLocationCut";
            this.cbRawLocationCut.Size = new System.Drawing.Size(159, 21);
            this.cbRawLocationCut.TabIndex = 84;
            // 
            // appearance23
            // 
            appearance23.TextHAlignAsString = "Left";
            appearance23.TextVAlignAsString = "Middle";
            this.lblRawLocationCut.Appearance = appearance23;
            this.lblRawLocationCut.Location = new System.Drawing.Point(33, 188);
            this.lblRawLocationCut.Name = "lblRawLocationCut";
            this.lblRawLocationCut.Size = new System.Drawing.Size(120, 23);
            this.lblRawLocationCut.TabIndex = 83;
            this.lblRawLocationCut.Text = "Raw Location";
            // 
            // cbAlternateOutputLocationCut
            // 
            this.cbAlternateOutputLocationCut.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem8.DataValue = "Raw";
            valueListItem8.DisplayText = "Raw";
            valueListItem9.DataValue = "Infeed";
            valueListItem9.DisplayText = "Infeed";
            valueListItem10.DataValue = "Drops";
            valueListItem10.DisplayText = "Drops";
            valueListItem11.DataValue = "BPOutfeed";
            valueListItem11.DisplayText = "BPOutfeed";
            valueListItem12.DataValue = "CutPieces";
            valueListItem12.DisplayText = "CutPieces";
            valueListItem13.DataValue = "PrepullOutfeed";
            valueListItem13.DisplayText = "PrepullOutfeed";
            this.cbAlternateOutputLocationCut.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem8,
            valueListItem9,
            valueListItem10,
            valueListItem11,
            valueListItem12,
            valueListItem13});
            this.cbAlternateOutputLocationCut.Location = new System.Drawing.Point(217, 162);
            this.cbAlternateOutputLocationCut.Margin = new System.Windows.Forms.Padding(5);
            this.cbAlternateOutputLocationCut.Name = "cbAlternateOutputLocationCut";
            this.cbAlternateOutputLocationCut.Size = new System.Drawing.Size(159, 21);
            this.cbAlternateOutputLocationCut.TabIndex = 82;
            // 
            // appearance24
            // 
            appearance24.TextHAlignAsString = "Left";
            appearance24.TextVAlignAsString = "Middle";
            this.lblAlternateOutputCut.Appearance = appearance24;
            this.lblAlternateOutputCut.Location = new System.Drawing.Point(30, 162);
            this.lblAlternateOutputCut.Name = "lblAlternateOutputCut";
            this.lblAlternateOutputCut.Size = new System.Drawing.Size(144, 23);
            this.lblAlternateOutputCut.TabIndex = 81;
            this.lblAlternateOutputCut.Text = "Alternate Output Location";
            // 
            // appearance25
            // 
            appearance25.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.txtInputLocationCutStation.Appearance = appearance25;
            dropDownEditorButton1.Control = this.cntrlInputLocationCutStation;
            dropDownEditorButton1.Text = "...";
            this.txtInputLocationCutStation.ButtonsRight.Add(dropDownEditorButton1);
            this.txtInputLocationCutStation.Location = new System.Drawing.Point(217, 110);
            this.txtInputLocationCutStation.Name = "txtInputLocationCutStation";
            this.txtInputLocationCutStation.ReadOnly = true;
            this.txtInputLocationCutStation.Size = new System.Drawing.Size(159, 21);
            this.txtInputLocationCutStation.TabIndex = 79;
            // 
            // appearance26
            // 
            appearance26.TextHAlignAsString = "Left";
            appearance26.TextVAlignAsString = "Middle";
            this.ultraLabel45.Appearance = appearance26;
            this.ultraLabel45.Location = new System.Drawing.Point(30, 110);
            this.ultraLabel45.Name = "ultraLabel45";
            this.ultraLabel45.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel45.TabIndex = 78;
            this.ultraLabel45.Text = "Input Location";
            // 
            // cbOutputlocationCut
            // 
            this.cbOutputlocationCut.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem14.DataValue = "Raw";
            valueListItem14.DisplayText = "Raw";
            valueListItem15.DataValue = "Infeed";
            valueListItem15.DisplayText = "Infeed";
            valueListItem16.DataValue = "Drops";
            valueListItem16.DisplayText = "Drops";
            valueListItem17.DataValue = "BPOutfeed";
            valueListItem17.DisplayText = "BPOutfeed";
            valueListItem18.DataValue = "CutPieces";
            valueListItem18.DisplayText = "CutPieces";
            valueListItem19.DataValue = "PrepullOutfeed";
            valueListItem19.DisplayText = "PrepullOutfeed";
            this.cbOutputlocationCut.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem14,
            valueListItem15,
            valueListItem16,
            valueListItem17,
            valueListItem18,
            valueListItem19});
            this.cbOutputlocationCut.Location = new System.Drawing.Point(217, 136);
            this.cbOutputlocationCut.Margin = new System.Windows.Forms.Padding(5);
            this.cbOutputlocationCut.Name = "cbOutputlocationCut";
            this.cbOutputlocationCut.Size = new System.Drawing.Size(159, 21);
            this.cbOutputlocationCut.TabIndex = 77;
            // 
            // appearance27
            // 
            appearance27.TextHAlignAsString = "Left";
            appearance27.TextVAlignAsString = "Middle";
            this.lblOutputLocationCut.Appearance = appearance27;
            this.lblOutputLocationCut.Location = new System.Drawing.Point(30, 136);
            this.lblOutputLocationCut.Name = "lblOutputLocationCut";
            this.lblOutputLocationCut.Size = new System.Drawing.Size(120, 23);
            this.lblOutputLocationCut.TabIndex = 76;
            this.lblOutputLocationCut.Text = "Output Location";
            // 
            // ultraLabel44
            // 
            this.ultraLabel44.Location = new System.Drawing.Point(498, 129);
            this.ultraLabel44.Name = "ultraLabel44";
        }

       #endregion
    }
}
