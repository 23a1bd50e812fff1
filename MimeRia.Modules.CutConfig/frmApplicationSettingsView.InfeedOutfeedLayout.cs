/*
 * Lays out the infeed stacking, outfeed bundling, unit size and cart controls of the settings
 * form, and wires Leave handlers on three numeric text boxes.
 */
using System;
using System.Collections.Generic;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.EventBroker;
using System.Drawing;
using Infragistics.Win.Misc;
using System.Drawing.Imaging;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;
using System.Data;
using Infragistics.Win.UltraWinEditors;
namespace MimeRia.Modules.CutConfig
{
    //Application Settings
    public partial class frmApplicationSettingsView : System.Windows.Forms.Form, IApplicationSettingsView
    {
        /// <summary>
        /// New tab pages start off-screen at -10000, and the kicker-door and automatic-stacker
        /// controls start hidden.
        /// </summary>
        private void InitializeComponentPart9()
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
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("BundleNumber", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PanelNumber");
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance43 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance44 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance45 = new Infragistics.Win.Appearance();
            // 
            // ultraCheckEditor6
            // 
            this.ultraCheckEditor6.Location = new System.Drawing.Point(40, 88);
            this.ultraCheckEditor6.Name = "ultraCheckEditor6";
            this.ultraCheckEditor6.Size = new System.Drawing.Size(120, 20);
            this.ultraCheckEditor6.TabIndex = 7;
            this.ultraCheckEditor6.Text = "ultraCheckEditor6";
            // 
            // ultraCheckEditor5
            // 
            this.ultraCheckEditor5.Location = new System.Drawing.Point(40, 53);
            this.ultraCheckEditor5.Name = "ultraCheckEditor5";
            this.ultraCheckEditor5.Size = new System.Drawing.Size(120, 20);
            this.ultraCheckEditor5.TabIndex = 6;
            this.ultraCheckEditor5.Text = "ultraCheckEditor5";
            // 
            // ultraLabel6
            // 
            appearance1.BackColor = System.Drawing.Color.Gray;
            appearance1.BackColor2 = System.Drawing.Color.Silver;
            appearance1.TextHAlignAsString = "Center";
            appearance1.TextVAlignAsString = "Middle";
            this.ultraLabel6.Appearance = appearance1;
            this.ultraLabel6.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel6.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel6.Location = new System.Drawing.Point(76, 36);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(593, 1);
            this.ultraLabel6.TabIndex = 5;
            this.ultraLabel6.Text = "ultraLabel1";
            // 
            // ultraLabel7
            // 
            appearance2.ForeColor = System.Drawing.Color.Navy;
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.ultraLabel7.Appearance = appearance2;
            this.ultraLabel7.Location = new System.Drawing.Point(22, 24);
            this.ultraLabel7.Name = "ultraLabel7";
            this.ultraLabel7.Size = new System.Drawing.Size(48, 23);
            this.ultraLabel7.TabIndex = 4;
            this.ultraLabel7.Text = "Settings";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.panelInfeed);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(688, 650);
            // 
            // panelInfeed
            // 
            this.panelInfeed.BackColor = System.Drawing.Color.White;
            this.panelInfeed.Controls.Add(this.ckbxOverrideContourOperations);
            this.panelInfeed.Controls.Add(this.ckbxBoardsWithOvals);
            this.panelInfeed.Controls.Add(this.ckbxBoardsWithMarks);
            this.panelInfeed.Controls.Add(this.ckbxHolesAreIdentical);
            this.panelInfeed.Controls.Add(this.ckbxAnglesAreIdentical);
            this.panelInfeed.Controls.Add(this.ckbxPlotLabelsAreIdentical);
            this.panelInfeed.Controls.Add(this.ckbxSortOrdersAreIdentical);
            this.panelInfeed.Controls.Add(this.ckbxCartsAreIdentical);
            this.panelInfeed.Controls.Add(this.ckbxJobsAreIdentical);
            this.panelInfeed.Controls.Add(this.txtMaxStackingLength);
            this.panelInfeed.Controls.Add(this.lblMaxStackingLength);
            this.panelInfeed.Controls.Add(this.txtMaxStackingHeight);
            this.panelInfeed.Controls.Add(this.lblMaxStackingHeight);
            this.panelInfeed.Controls.Add(this.ckbxEnableInfeedBoard);
            this.panelInfeed.Controls.Add(this.ultraLabel18);
            this.panelInfeed.Controls.Add(this.lblStacking);
            this.panelInfeed.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelInfeed.Location = new System.Drawing.Point(0, 0);
            this.panelInfeed.Name = "panelInfeed";
            this.panelInfeed.Size = new System.Drawing.Size(688, 650);
            this.panelInfeed.TabIndex = 0;
            // 
            // ckbxOverrideContourOperations
            // 
            this.ckbxOverrideContourOperations.Location = new System.Drawing.Point(61, 338);
            this.ckbxOverrideContourOperations.Name = "ckbxOverrideContourOperations";
            this.ckbxOverrideContourOperations.Size = new System.Drawing.Size(284, 20);
            this.ckbxOverrideContourOperations.TabIndex = 21;
            this.ckbxOverrideContourOperations.Text = "Override Contour Operations";
            // 
            // ckbxBoardsWithOvals
            // 
            this.ckbxBoardsWithOvals.Location = new System.Drawing.Point(61, 312);
            this.ckbxBoardsWithOvals.Name = "ckbxBoardsWithOvals";
            this.ckbxBoardsWithOvals.Size = new System.Drawing.Size(284, 20);
            this.ckbxBoardsWithOvals.TabIndex = 20;
            this.ckbxBoardsWithOvals.Text = "Allow Stacking Of Boards With Ovals";
            // 
            // ckbxBoardsWithMarks
            // 
            this.ckbxBoardsWithMarks.Location = new System.Drawing.Point(61, 286);
            this.ckbxBoardsWithMarks.Name = "ckbxBoardsWithMarks";
            this.ckbxBoardsWithMarks.Size = new System.Drawing.Size(284, 20);
            this.ckbxBoardsWithMarks.TabIndex = 19;
            this.ckbxBoardsWithMarks.Text = "Allow Stacking Of Boards With Marks";
            // 
            // ckbxHolesAreIdentical
            // 
            this.ckbxHolesAreIdentical.Location = new System.Drawing.Point(61, 260);
            this.ckbxHolesAreIdentical.Name = "ckbxHolesAreIdentical";
            this.ckbxHolesAreIdentical.Size = new System.Drawing.Size(284, 20);
            this.ckbxHolesAreIdentical.TabIndex = 18;
            this.ckbxHolesAreIdentical.Text = "Only Allow Stacking If Holes Are Identical";
            // 
            // ckbxAnglesAreIdentical
            // 
            this.ckbxAnglesAreIdentical.Location = new System.Drawing.Point(61, 234);
            this.ckbxAnglesAreIdentical.Name = "ckbxAnglesAreIdentical";
            this.ckbxAnglesAreIdentical.Size = new System.Drawing.Size(284, 20);
            this.ckbxAnglesAreIdentical.TabIndex = 17;
            this.ckbxAnglesAreIdentical.Text = "Only Allow Stacking If Angles Are Identical";
            // 
            // ckbxPlotLabelsAreIdentical
            // 
            this.ckbxPlotLabelsAreIdentical.Location = new System.Drawing.Point(61, 208);
            this.ckbxPlotLabelsAreIdentical.Name = "ckbxPlotLabelsAreIdentical";
            this.ckbxPlotLabelsAreIdentical.Size = new System.Drawing.Size(284, 20);
            this.ckbxPlotLabelsAreIdentical.TabIndex = 16;
            this.ckbxPlotLabelsAreIdentical.Text = "Only Allow Stacking If Plot Labels Are Identical";
            // 
            // ckbxSortOrdersAreIdentical
            // 
            this.ckbxSortOrdersAreIdentical.Location = new System.Drawing.Point(61, 182);
            this.ckbxSortOrdersAreIdentical.Name = "ckbxSortOrdersAreIdentical";
            this.ckbxSortOrdersAreIdentical.Size = new System.Drawing.Size(284, 20);
            this.ckbxSortOrdersAreIdentical.TabIndex = 15;
            this.ckbxSortOrdersAreIdentical.Text = "Only Allow Stacking If Sort Orders Are Identical";
            // 
            // ckbxCartsAreIdentical
            // 
            this.ckbxCartsAreIdentical.Location = new System.Drawing.Point(61, 156);
            this.ckbxCartsAreIdentical.Name = "ckbxCartsAreIdentical";
            this.ckbxCartsAreIdentical.Size = new System.Drawing.Size(284, 20);
            this.ckbxCartsAreIdentical.TabIndex = 14;
            this.ckbxCartsAreIdentical.Text = "Only Allow Stacking If Carts Are Identical";
            // 
            // ckbxJobsAreIdentical
            // 
            this.ckbxJobsAreIdentical.Location = new System.Drawing.Point(61, 130);
            this.ckbxJobsAreIdentical.Name = "ckbxJobsAreIdentical";
            this.ckbxJobsAreIdentical.Size = new System.Drawing.Size(284, 20);
            this.ckbxJobsAreIdentical.TabIndex = 13;
            this.ckbxJobsAreIdentical.Text = "Only Allow Stacking If Jobs Are Identical";
            // 
            // txtMaxStackingLength
            // 
            this.txtMaxStackingLength.Location = new System.Drawing.Point(460, 75);
            this.txtMaxStackingLength.Name = "txtMaxStackingLength";
            this.txtMaxStackingLength.Size = new System.Drawing.Size(82, 21);
            this.txtMaxStackingLength.TabIndex = 12;
            this.txtMaxStackingLength.Leave += new System.EventHandler(this.txtMaxStackingLength_Leave);
            // 
            // lblMaxStackingLength
            // 
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblMaxStackingLength.Appearance = appearance3;
            this.lblMaxStackingLength.Location = new System.Drawing.Point(321, 75);
            this.lblMaxStackingLength.Name = "lblMaxStackingLength";
            this.lblMaxStackingLength.Size = new System.Drawing.Size(133, 23);
            this.lblMaxStackingLength.TabIndex = 11;
            this.lblMaxStackingLength.Text = "Max Stacking Length (ft)";
            // 
            // txtMaxStackingHeight
            // 
            this.txtMaxStackingHeight.Location = new System.Drawing.Point(200, 75);
            this.txtMaxStackingHeight.Name = "txtMaxStackingHeight";
            this.txtMaxStackingHeight.Size = new System.Drawing.Size(82, 21);
            this.txtMaxStackingHeight.TabIndex = 10;
            this.txtMaxStackingHeight.Leave += new System.EventHandler(this.txtMaxStackingHeight_Leave);
            // 
            // lblMaxStackingHeight
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.lblMaxStackingHeight.Appearance = appearance4;
            this.lblMaxStackingHeight.Location = new System.Drawing.Point(61, 75);
            this.lblMaxStackingHeight.Name = "lblMaxStackingHeight";
            this.lblMaxStackingHeight.Size = new System.Drawing.Size(133, 23);
            this.lblMaxStackingHeight.TabIndex = 9;
            this.lblMaxStackingHeight.Text = "Max Stacking Height (in)";
            // 
            // ckbxEnableInfeedBoard
            // 
            this.ckbxEnableInfeedBoard.Location = new System.Drawing.Point(43, 49);
            this.ckbxEnableInfeedBoard.Name = "ckbxEnableInfeedBoard";
            this.ckbxEnableInfeedBoard.Size = new System.Drawing.Size(208, 20);
            this.ckbxEnableInfeedBoard.TabIndex = 8;
            this.ckbxEnableInfeedBoard.Text = "Infeed Board Stacking";
            // 
            // ultraLabel18
            // 
            appearance5.BackColor = System.Drawing.Color.Gray;
            appearance5.BackColor2 = System.Drawing.Color.Silver;
            appearance5.TextHAlignAsString = "Center";
            appearance5.TextVAlignAsString = "Middle";
            this.ultraLabel18.Appearance = appearance5;
            this.ultraLabel18.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel18.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel18.Location = new System.Drawing.Point(76, 32);
            this.ultraLabel18.Name = "ultraLabel18";
            this.ultraLabel18.Size = new System.Drawing.Size(593, 1);
            this.ultraLabel18.TabIndex = 7;
            this.ultraLabel18.Text = "ultraLabel1";
            // 
            // lblStacking
            // 
            appearance6.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance6.TextHAlignAsString = "Left";
            appearance6.TextVAlignAsString = "Middle";
            this.lblStacking.Appearance = appearance6;
            this.lblStacking.Location = new System.Drawing.Point(22, 20);
            this.lblStacking.Name = "lblStacking";
            this.lblStacking.Size = new System.Drawing.Size(48, 23);
            this.lblStacking.TabIndex = 6;
            this.lblStacking.Text = "Stacking";
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.panelOutfeed);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(688, 650);
            // 
            // panelOutfeed
            // 
            this.panelOutfeed.BackColor = System.Drawing.Color.White;
            this.panelOutfeed.Controls.Add(this.spnKickerDoorNoCart);
            this.panelOutfeed.Controls.Add(this.spnMaxKickerDoorNumber);
            this.panelOutfeed.Controls.Add(this.grdCartDoorMapping);
            this.panelOutfeed.Controls.Add(this.lblCartDoorMapping);
            this.panelOutfeed.Controls.Add(this.lblKickerDoorNoCart);
            this.panelOutfeed.Controls.Add(this.lblMaxKickerdoorNo);
            this.panelOutfeed.Controls.Add(this.ckbxEnableAutomaticStacking);
            this.panelOutfeed.Controls.Add(this.ultraLabel27);
            this.panelOutfeed.Controls.Add(this.lblAutomaticStacker);
            this.panelOutfeed.Controls.Add(this.grdUnitSize);
            this.panelOutfeed.Controls.Add(this.spnMaxBundleNumber);
            this.panelOutfeed.Controls.Add(this.spnDefaultBundleNumber);
            this.panelOutfeed.Controls.Add(this.txtMaxProdLengthCart);
            this.panelOutfeed.Controls.Add(this.lblMaxProdLengthCart);
            this.panelOutfeed.Controls.Add(this.ultraLabel36);
            this.panelOutfeed.Controls.Add(this.lblCarts);
            this.panelOutfeed.Controls.Add(this.ultraLabel34);
            this.panelOutfeed.Controls.Add(this.lblUnitSizes);
            this.panelOutfeed.Controls.Add(this.grdPanelBundleMapping);
            this.panelOutfeed.Controls.Add(this.lblPanelBundleMapping);
            this.panelOutfeed.Controls.Add(this.lblDefaultBundleNo);
            this.panelOutfeed.Controls.Add(this.lblMaxBundleNo);
            this.panelOutfeed.Controls.Add(this.ultraLabel19);
            this.panelOutfeed.Controls.Add(this.lblPanelBundling);
            this.panelOutfeed.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelOutfeed.Location = new System.Drawing.Point(0, 0);
            this.panelOutfeed.Margin = new System.Windows.Forms.Padding(2);
            this.panelOutfeed.Name = "panelOutfeed";
            this.panelOutfeed.Size = new System.Drawing.Size(688, 650);
            this.panelOutfeed.TabIndex = 0;
            // 
            // spnKickerDoorNoCart
            // 
            this.spnKickerDoorNoCart.Location = new System.Drawing.Point(223, 512);
            this.spnKickerDoorNoCart.MaxValue = 10;
            this.spnKickerDoorNoCart.MinValue = 0;
            this.spnKickerDoorNoCart.Name = "spnKickerDoorNoCart";
            this.spnKickerDoorNoCart.PromptChar = ' ';
            this.spnKickerDoorNoCart.Size = new System.Drawing.Size(100, 21);
            this.spnKickerDoorNoCart.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnKickerDoorNoCart.TabIndex = 53;
            this.spnKickerDoorNoCart.Visible = false;
            // 
            // spnMaxKickerDoorNumber
            // 
            this.spnMaxKickerDoorNumber.Location = new System.Drawing.Point(223, 485);
            this.spnMaxKickerDoorNumber.MaxValue = 10;
            this.spnMaxKickerDoorNumber.MinValue = 0;
            this.spnMaxKickerDoorNumber.Name = "spnMaxKickerDoorNumber";
            this.spnMaxKickerDoorNumber.PromptChar = ' ';
            this.spnMaxKickerDoorNumber.Size = new System.Drawing.Size(100, 21);
            this.spnMaxKickerDoorNumber.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMaxKickerDoorNumber.TabIndex = 52;
            this.spnMaxKickerDoorNumber.Visible = false;
            // 
            // grdCartDoorMapping
            // 
            appearance7.BackColor = System.Drawing.SystemColors.Window;
            appearance7.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.grdCartDoorMapping.DisplayLayout.Appearance = appearance7;
            this.grdCartDoorMapping.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.grdCartDoorMapping.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance8.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance8.BorderColor = System.Drawing.SystemColors.Window;
            this.grdCartDoorMapping.DisplayLayout.GroupByBox.Appearance = appearance8;
            appearance9.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdCartDoorMapping.DisplayLayout.GroupByBox.BandLabelAppearance = appearance9;
            this.grdCartDoorMapping.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance10.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance10.BackColor2 = System.Drawing.SystemColors.Control;
            appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance10.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdCartDoorMapping.DisplayLayout.GroupByBox.PromptAppearance = appearance10;
            this.grdCartDoorMapping.DisplayLayout.MaxColScrollRegions = 1;
            this.grdCartDoorMapping.DisplayLayout.MaxRowScrollRegions = 1;
            appearance11.BackColor = System.Drawing.SystemColors.Window;
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdCartDoorMapping.DisplayLayout.Override.ActiveCellAppearance = appearance11;
            appearance12.BackColor = System.Drawing.SystemColors.Highlight;
            appearance12.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.grdCartDoorMapping.DisplayLayout.Override.ActiveRowAppearance = appearance12;
            this.grdCartDoorMapping.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.grdCartDoorMapping.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance13.BackColor = System.Drawing.SystemColors.Window;
            this.grdCartDoorMapping.DisplayLayout.Override.CardAreaAppearance = appearance13;
            appearance14.BorderColor = System.Drawing.Color.Silver;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.grdCartDoorMapping.DisplayLayout.Override.CellAppearance = appearance14;
            this.grdCartDoorMapping.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.grdCartDoorMapping.DisplayLayout.Override.CellPadding = 0;
            appearance15.BackColor = System.Drawing.SystemColors.Control;
            appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance15.BorderColor = System.Drawing.SystemColors.Window;
            this.grdCartDoorMapping.DisplayLayout.Override.GroupByRowAppearance = appearance15;
            appearance16.TextHAlignAsString = "Left";
            this.grdCartDoorMapping.DisplayLayout.Override.HeaderAppearance = appearance16;
            this.grdCartDoorMapping.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.grdCartDoorMapping.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance17.BackColor = System.Drawing.SystemColors.Window;
            appearance17.BorderColor = System.Drawing.Color.Silver;
            this.grdCartDoorMapping.DisplayLayout.Override.RowAppearance = appearance17;
            this.grdCartDoorMapping.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance18.BackColor = System.Drawing.SystemColors.ControlLight;
            this.grdCartDoorMapping.DisplayLayout.Override.TemplateAddRowAppearance = appearance18;
            this.grdCartDoorMapping.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.grdCartDoorMapping.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.grdCartDoorMapping.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.grdCartDoorMapping.Location = new System.Drawing.Point(69, 564);
            this.grdCartDoorMapping.Margin = new System.Windows.Forms.Padding(2);
            this.grdCartDoorMapping.Name = "grdCartDoorMapping";
            this.grdCartDoorMapping.Size = new System.Drawing.Size(416, 80);
            this.grdCartDoorMapping.TabIndex = 51;
            this.grdCartDoorMapping.Text = "ultraGrid2";
            this.grdCartDoorMapping.Visible = false;
            // 
            // lblCartDoorMapping
            // 
            appearance19.TextHAlignAsString = "Left";
            appearance19.TextVAlignAsString = "Middle";
            this.lblCartDoorMapping.Appearance = appearance19;
            this.lblCartDoorMapping.Location = new System.Drawing.Point(31, 537);
            this.lblCartDoorMapping.Margin = new System.Windows.Forms.Padding(2);
            this.lblCartDoorMapping.Name = "lblCartDoorMapping";
            this.lblCartDoorMapping.Size = new System.Drawing.Size(239, 23);
            this.lblCartDoorMapping.TabIndex = 50;
            this.lblCartDoorMapping.Text = "Cart to Door Mapping";
            this.lblCartDoorMapping.Visible = false;
            // 
            // lblKickerDoorNoCart
            // 
            appearance20.TextHAlignAsString = "Left";
            appearance20.TextVAlignAsString = "Middle";
            this.lblKickerDoorNoCart.Appearance = appearance20;
            this.lblKickerDoorNoCart.Location = new System.Drawing.Point(31, 510);
            this.lblKickerDoorNoCart.Margin = new System.Windows.Forms.Padding(2);
            this.lblKickerDoorNoCart.Name = "lblKickerDoorNoCart";
            this.lblKickerDoorNoCart.Size = new System.Drawing.Size(207, 23);
            this.lblKickerDoorNoCart.TabIndex = 49;
            this.lblKickerDoorNoCart.Text = "Kicker Door When No Cart Listed";
            this.lblKickerDoorNoCart.Visible = false;
            // 
            // lblMaxKickerdoorNo
            // 
            appearance21.TextHAlignAsString = "Left";
            appearance21.TextVAlignAsString = "Middle";
            this.lblMaxKickerdoorNo.Appearance = appearance21;
            this.lblMaxKickerdoorNo.Location = new System.Drawing.Point(31, 483);
            this.lblMaxKickerdoorNo.Margin = new System.Windows.Forms.Padding(2);
            this.lblMaxKickerdoorNo.Name = "lblMaxKickerdoorNo";
            this.lblMaxKickerdoorNo.Size = new System.Drawing.Size(207, 23);
            this.lblMaxKickerdoorNo.TabIndex = 48;
            this.lblMaxKickerdoorNo.Text = "Maximum Kicker Door Number";
            this.lblMaxKickerdoorNo.Visible = false;
            // 
            // ckbxEnableAutomaticStacking
            // 
            this.ckbxEnableAutomaticStacking.Location = new System.Drawing.Point(31, 459);
            this.ckbxEnableAutomaticStacking.Margin = new System.Windows.Forms.Padding(2);
            this.ckbxEnableAutomaticStacking.Name = "ckbxEnableAutomaticStacking";
            this.ckbxEnableAutomaticStacking.Size = new System.Drawing.Size(208, 20);
            this.ckbxEnableAutomaticStacking.TabIndex = 47;
            this.ckbxEnableAutomaticStacking.Text = "Automatic Outfeed Stacking";
            this.ckbxEnableAutomaticStacking.Visible = false;
            // 
            // ultraLabel27
            // 
            appearance22.BackColor = System.Drawing.Color.Gray;
            appearance22.BackColor2 = System.Drawing.Color.Silver;
            appearance22.TextHAlignAsString = "Center";
            appearance22.TextVAlignAsString = "Middle";
            this.ultraLabel27.Appearance = appearance22;
            this.ultraLabel27.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel27.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel27.Location = new System.Drawing.Point(119, 445);
            this.ultraLabel27.Margin = new System.Windows.Forms.Padding(2);
            this.ultraLabel27.Name = "ultraLabel27";
            this.ultraLabel27.Size = new System.Drawing.Size(543, 1);
            this.ultraLabel27.TabIndex = 46;
            this.ultraLabel27.Text = "ultraLabel1";
            this.ultraLabel27.Visible = false;
            // 
            // lblAutomaticStacker
            // 
            appearance23.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance23.TextHAlignAsString = "Left";
            appearance23.TextVAlignAsString = "Middle";
            this.lblAutomaticStacker.Appearance = appearance23;
            this.lblAutomaticStacker.Location = new System.Drawing.Point(15, 432);
            this.lblAutomaticStacker.Margin = new System.Windows.Forms.Padding(2);
            this.lblAutomaticStacker.Name = "lblAutomaticStacker";
            this.lblAutomaticStacker.Size = new System.Drawing.Size(104, 23);
            this.lblAutomaticStacker.TabIndex = 45;
            this.lblAutomaticStacker.Text = "Automatic Stacker";
            this.lblAutomaticStacker.Visible = false;
            // 
            // grdUnitSize
            // 
            this.grdUnitSize.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.grdUnitSize.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None;
            this.grdUnitSize.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            this.grdUnitSize.ColumnHeadersVisible = false;
            this.grdUnitSize.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.UnitSize,
            this.Value,
            this.ProductWidth,
            this.DefaultValue});
            this.grdUnitSize.Location = new System.Drawing.Point(69, 220);
            this.grdUnitSize.MultiSelect = false;
            this.grdUnitSize.Name = "grdUnitSize";
            this.grdUnitSize.RowHeadersVisible = false;
            this.grdUnitSize.Size = new System.Drawing.Size(416, 150);
            this.grdUnitSize.TabIndex = 44;
            // 
            // UnitSize
            // 
            this.UnitSize.DataPropertyName = "ProductSeries";
            this.UnitSize.HeaderText = "UnitSize";
            this.UnitSize.Name = "UnitSize";
            this.UnitSize.ReadOnly = true;
            this.UnitSize.Resizable = System.Windows.Forms.DataGridViewTriState.False;
            // 
            // Value
            // 
            this.Value.DataPropertyName = "UserValue";
            this.Value.HeaderText = "Value";
            this.Value.Name = "Value";
            this.Value.Resizable = System.Windows.Forms.DataGridViewTriState.False;
            // 
            // ProductWidth
            // 
            this.ProductWidth.DataPropertyName = "ProductWidth";
            this.ProductWidth.HeaderText = "ProductWidth";
            this.ProductWidth.Name = "ProductWidth";
            this.ProductWidth.Visible = false;
            // 
            // DefaultValue
            // 
            this.DefaultValue.DataPropertyName = "DefaultValue";
            this.DefaultValue.HeaderText = "DefaultValue";
            this.DefaultValue.Name = "DefaultValue";
            this.DefaultValue.Visible = false;
            // 
            // spnMaxBundleNumber
            // 
            this.spnMaxBundleNumber.Location = new System.Drawing.Point(223, 28);
            this.spnMaxBundleNumber.MaxValue = 100;
            this.spnMaxBundleNumber.MinValue = 1;
            this.spnMaxBundleNumber.Name = "spnMaxBundleNumber";
            this.spnMaxBundleNumber.PromptChar = ' ';
            this.spnMaxBundleNumber.Size = new System.Drawing.Size(100, 21);
            this.spnMaxBundleNumber.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMaxBundleNumber.TabIndex = 41;
            // 
            // spnDefaultBundleNumber
            // 
            this.spnDefaultBundleNumber.Location = new System.Drawing.Point(223, 57);
            this.spnDefaultBundleNumber.MaxValue = 100;
            this.spnDefaultBundleNumber.MinValue = 0;
            this.spnDefaultBundleNumber.Name = "spnDefaultBundleNumber";
            this.spnDefaultBundleNumber.PromptChar = ' ';
            this.spnDefaultBundleNumber.Size = new System.Drawing.Size(100, 21);
            this.spnDefaultBundleNumber.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnDefaultBundleNumber.TabIndex = 40;
            // 
            // txtMaxProdLengthCart
            // 
            this.txtMaxProdLengthCart.Location = new System.Drawing.Point(223, 404);
            this.txtMaxProdLengthCart.Margin = new System.Windows.Forms.Padding(2);
            this.txtMaxProdLengthCart.Name = "txtMaxProdLengthCart";
            this.txtMaxProdLengthCart.Size = new System.Drawing.Size(100, 21);
            this.txtMaxProdLengthCart.TabIndex = 31;
            this.txtMaxProdLengthCart.Leave += new System.EventHandler(this.txtMaxProdLengthCart_Leave);
            // 
            // lblMaxProdLengthCart
            // 
            appearance24.TextHAlignAsString = "Left";
            appearance24.TextVAlignAsString = "Middle";
            this.lblMaxProdLengthCart.Appearance = appearance24;
            this.lblMaxProdLengthCart.Location = new System.Drawing.Point(31, 403);
            this.lblMaxProdLengthCart.Margin = new System.Windows.Forms.Padding(2);
            this.lblMaxProdLengthCart.Name = "lblMaxProdLengthCart";
            this.lblMaxProdLengthCart.Size = new System.Drawing.Size(207, 23);
            this.lblMaxProdLengthCart.TabIndex = 30;
            this.lblMaxProdLengthCart.Text = "Maximum Product Length on Cart (ft)";
            // 
            // ultraLabel36
            // 
            appearance25.BackColor = System.Drawing.Color.Gray;
            appearance25.BackColor2 = System.Drawing.Color.Silver;
            appearance25.TextHAlignAsString = "Center";
            appearance25.TextVAlignAsString = "Middle";
            this.ultraLabel36.Appearance = appearance25;
            this.ultraLabel36.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel36.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel36.Location = new System.Drawing.Point(69, 392);
            this.ultraLabel36.Margin = new System.Windows.Forms.Padding(2);
            this.ultraLabel36.Name = "ultraLabel36";
            this.ultraLabel36.Size = new System.Drawing.Size(593, 1);
            this.ultraLabel36.TabIndex = 29;
            this.ultraLabel36.Text = "ultraLabel1";
            // 
            // lblCarts
            // 
            appearance26.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance26.TextHAlignAsString = "Left";
            appearance26.TextVAlignAsString = "Middle";
            this.lblCarts.Appearance = appearance26;
            this.lblCarts.Location = new System.Drawing.Point(15, 380);
            this.lblCarts.Margin = new System.Windows.Forms.Padding(2);
            this.lblCarts.Name = "lblCarts";
            this.lblCarts.Size = new System.Drawing.Size(48, 23);
            this.lblCarts.TabIndex = 28;
            this.lblCarts.Text = "Carts";
            // 
            // ultraLabel34
            // 
            appearance27.BackColor = System.Drawing.Color.Gray;
            appearance27.BackColor2 = System.Drawing.Color.Silver;
            appearance27.TextHAlignAsString = "Center";
            appearance27.TextVAlignAsString = "Middle";
            this.ultraLabel34.Appearance = appearance27;
            this.ultraLabel34.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel34.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel34.Location = new System.Drawing.Point(99, 203);
            this.ultraLabel34.Margin = new System.Windows.Forms.Padding(2);
            this.ultraLabel34.Name = "ultraLabel34";
            this.ultraLabel34.Size = new System.Drawing.Size(563, 1);
            this.ultraLabel34.TabIndex = 26;
            this.ultraLabel34.Text = "ultraLabel1";
            // 
            // lblUnitSizes
            // 
            appearance28.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance28.TextHAlignAsString = "Left";
            appearance28.TextVAlignAsString = "Middle";
            this.lblUnitSizes.Appearance = appearance28;
            this.lblUnitSizes.Location = new System.Drawing.Point(15, 192);
            this.lblUnitSizes.Margin = new System.Windows.Forms.Padding(2);
            this.lblUnitSizes.Name = "lblUnitSizes";
            this.lblUnitSizes.Size = new System.Drawing.Size(81, 23);
            this.lblUnitSizes.TabIndex = 25;
            this.lblUnitSizes.Text = "Unit Sizes";
            // 
            // grdPanelBundleMapping
            // 
            appearance29.BackColor = System.Drawing.SystemColors.Window;
            appearance29.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.grdPanelBundleMapping.DisplayLayout.Appearance = appearance29;
            this.grdPanelBundleMapping.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            ultraGridColumn1.AutoEdit = false;
            ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(127, 16);
            ultraGridColumn1.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(127, 0);
            ultraGridColumn1.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.None;
            ultraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(132, 16);
            ultraGridColumn1.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(116, 24);
            ultraGridColumn1.Width = 65;
            ultraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(271, 16);
            ultraGridColumn2.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(270, 0);
            ultraGridColumn2.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.None;
            ultraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(282, 16);
            ultraGridColumn2.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(198, 24);
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2});
            ultraGridBand1.UseRowLayout = true;
            this.grdPanelBundleMapping.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.grdPanelBundleMapping.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.grdPanelBundleMapping.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance30.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance30.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance30.BorderColor = System.Drawing.SystemColors.Window;
            this.grdPanelBundleMapping.DisplayLayout.GroupByBox.Appearance = appearance30;
            appearance31.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdPanelBundleMapping.DisplayLayout.GroupByBox.BandLabelAppearance = appearance31;
            this.grdPanelBundleMapping.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance32.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance32.BackColor2 = System.Drawing.SystemColors.Control;
            appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance32.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdPanelBundleMapping.DisplayLayout.GroupByBox.PromptAppearance = appearance32;
            this.grdPanelBundleMapping.DisplayLayout.MaxColScrollRegions = 1;
            this.grdPanelBundleMapping.DisplayLayout.MaxRowScrollRegions = 1;
            appearance33.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdPanelBundleMapping.DisplayLayout.Override.ActiveCellAppearance = appearance33;
            this.grdPanelBundleMapping.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free;
            this.grdPanelBundleMapping.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.grdPanelBundleMapping.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance34.BackColor = System.Drawing.SystemColors.Window;
            this.grdPanelBundleMapping.DisplayLayout.Override.CardAreaAppearance = appearance34;
            appearance35.BorderColor = System.Drawing.Color.Silver;
            appearance35.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.grdPanelBundleMapping.DisplayLayout.Override.CellAppearance = appearance35;
            this.grdPanelBundleMapping.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.grdPanelBundleMapping.DisplayLayout.Override.CellPadding = 0;
            appearance36.BackColor = System.Drawing.SystemColors.Control;
            appearance36.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance36.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance36.BorderColor = System.Drawing.SystemColors.Window;
            this.grdPanelBundleMapping.DisplayLayout.Override.GroupByRowAppearance = appearance36;
            appearance37.TextHAlignAsString = "Left";
            this.grdPanelBundleMapping.DisplayLayout.Override.HeaderAppearance = appearance37;
            this.grdPanelBundleMapping.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.grdPanelBundleMapping.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance38.BackColor = System.Drawing.SystemColors.Window;
            appearance38.BorderColor = System.Drawing.Color.Silver;
            this.grdPanelBundleMapping.DisplayLayout.Override.RowAppearance = appearance38;
            this.grdPanelBundleMapping.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.grdPanelBundleMapping.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            appearance39.ForeColor = System.Drawing.Color.Black;
            this.grdPanelBundleMapping.DisplayLayout.Override.SelectedCellAppearance = appearance39;
            this.grdPanelBundleMapping.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            appearance40.BackColor = System.Drawing.SystemColors.ControlLight;
            this.grdPanelBundleMapping.DisplayLayout.Override.TemplateAddRowAppearance = appearance40;
            this.grdPanelBundleMapping.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.grdPanelBundleMapping.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.grdPanelBundleMapping.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grdPanelBundleMapping.Location = new System.Drawing.Point(69, 108);
            this.grdPanelBundleMapping.Margin = new System.Windows.Forms.Padding(2);
            this.grdPanelBundleMapping.Name = "grdPanelBundleMapping";
            this.grdPanelBundleMapping.Size = new System.Drawing.Size(416, 80);
            this.grdPanelBundleMapping.TabIndex = 15;
            this.grdPanelBundleMapping.Text = "ultraGrid1";
            // 
            // lblPanelBundleMapping
            // 
            appearance41.TextHAlignAsString = "Left";
            appearance41.TextVAlignAsString = "Middle";
            this.lblPanelBundleMapping.Appearance = appearance41;
            this.lblPanelBundleMapping.Location = new System.Drawing.Point(31, 81);
            this.lblPanelBundleMapping.Margin = new System.Windows.Forms.Padding(2);
            this.lblPanelBundleMapping.Name = "lblPanelBundleMapping";
            this.lblPanelBundleMapping.Size = new System.Drawing.Size(150, 23);
            this.lblPanelBundleMapping.TabIndex = 12;
            this.lblPanelBundleMapping.Text = "Panel to Bundle Mapping:";
            // 
            // lblDefaultBundleNo
            // 
            appearance42.TextHAlignAsString = "Left";
            appearance42.TextVAlignAsString = "Middle";
            this.lblDefaultBundleNo.Appearance = appearance42;
            this.lblDefaultBundleNo.Location = new System.Drawing.Point(31, 55);
            this.lblDefaultBundleNo.Margin = new System.Windows.Forms.Padding(2);
            this.lblDefaultBundleNo.Name = "lblDefaultBundleNo";
            this.lblDefaultBundleNo.Size = new System.Drawing.Size(132, 23);
            this.lblDefaultBundleNo.TabIndex = 11;
            this.lblDefaultBundleNo.Text = "Default Bundle Number";
            // 
            // lblMaxBundleNo
            // 
            appearance43.TextHAlignAsString = "Left";
            appearance43.TextVAlignAsString = "Middle";
            this.lblMaxBundleNo.Appearance = appearance43;
            this.lblMaxBundleNo.Location = new System.Drawing.Point(31, 29);
            this.lblMaxBundleNo.Margin = new System.Windows.Forms.Padding(2);
            this.lblMaxBundleNo.Name = "lblMaxBundleNo";
            this.lblMaxBundleNo.Size = new System.Drawing.Size(150, 23);
            this.lblMaxBundleNo.TabIndex = 10;
            this.lblMaxBundleNo.Text = "Maximum Bundle Number";
            // 
            // ultraLabel19
            // 
            appearance44.BackColor = System.Drawing.Color.Gray;
            appearance44.BackColor2 = System.Drawing.Color.Silver;
            appearance44.TextHAlignAsString = "Center";
            appearance44.TextVAlignAsString = "Middle";
            this.ultraLabel19.Appearance = appearance44;
            this.ultraLabel19.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel19.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel19.Location = new System.Drawing.Point(119, 22);
            this.ultraLabel19.Margin = new System.Windows.Forms.Padding(2);
            this.ultraLabel19.Name = "ultraLabel19";
            this.ultraLabel19.Size = new System.Drawing.Size(543, 1);
            this.ultraLabel19.TabIndex = 9;
            this.ultraLabel19.Text = "ultraLabel1";
            // 
            // lblPanelBundling
            // 
            appearance45.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance45.TextHAlignAsString = "Left";
            appearance45.TextVAlignAsString = "Middle";
            this.lblPanelBundling.Appearance = appearance45;
            this.lblPanelBundling.Location = new System.Drawing.Point(15, 11);
            this.lblPanelBundling.Margin = new System.Windows.Forms.Padding(2);
            this.lblPanelBundling.Name = "lblPanelBundling";
            this.lblPanelBundling.Size = new System.Drawing.Size(81, 23);
            this.lblPanelBundling.TabIndex = 8;
            this.lblPanelBundling.Text = "Panel Bundling";
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.panelInventory);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(688, 650);
            // 
            // panelInventory
            // 
            this.panelInventory.BackColor = System.Drawing.Color.White;
            this.panelInventory.Controls.Add(this.cbAlternateOutputLocationShip);
            this.panelInventory.Controls.Add(this.cbOutputLocationShip);
            this.panelInventory.Controls.Add(this.cntrlOutputLocationShippingInventory);
        }
    }
}
