/*
 * Lays out label-printing controls on the settings form: four-choice font size and text direction
 * drop-downs, print checkboxes, and numeric editors, most placed on a panel filling a tab page.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

// user defined namespaces
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.CutConfig.Interface;
using Microsoft.Practices.ObjectBuilder;
using ReportingFramework;
using Infragistics.Win.UltraWinEditors;
using System.Collections.Generic;


namespace MimeRia.Modules.CutConfig
{
    public partial class frmApplicationSettingsView : Form, IApplicationSettingsView
    {


        /// <summary>
        /// DropDownList style limits each drop-down to its listed DataValue keys, such as
        /// "ExtraLarge" or "UpsideDown".
        /// </summary>
        private void InitializeComponentPart6()
        {
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem21 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem22 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem23 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem24 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem41 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem42 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem43 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem44 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem45 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem46 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem47 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem48 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem61 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem62 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem63 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem64 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem81 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem82 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem83 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem84 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem85 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem86 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem87 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem88 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem101 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem102 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem103 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem104 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem105 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem106 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem107 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem108 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem161 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem162 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem163 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem164 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem165 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem166 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem167 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem168 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem169 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem170 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem171 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem172 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem173 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem174 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem175 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem176 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem177 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem178 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem179 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem180 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem181 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem182 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem183 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem184 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem185 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem186 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem187 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem188 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem189 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem190 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem191 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem192 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            this.cbFontSizeRef2IntersectionLbls.Size = new System.Drawing.Size(82, 21);
            this.cbFontSizeRef2IntersectionLbls.TabIndex = 60;
            // 
            // cbFontSize1Plot
            // 
            this.cbFontSize1Plot.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "Large";
            valueListItem1.DisplayText = "Large";
            valueListItem2.DataValue = "Small";
            valueListItem2.DisplayText = "Small";
            valueListItem3.DataValue = "ExtraLarge";
            valueListItem3.DisplayText = "Extra Large";
            valueListItem4.DataValue = "Alpine";
            valueListItem4.DisplayText = "Alpine";
            this.cbFontSize1Plot.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3,
            valueListItem4});
            this.cbFontSize1Plot.Location = new System.Drawing.Point(107, 299);
            this.cbFontSize1Plot.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSize1Plot.Name = "cbFontSize1Plot";
            this.cbFontSize1Plot.Size = new System.Drawing.Size(82, 21);
            this.cbFontSize1Plot.TabIndex = 58;
            // 
            // cbFontSizeRef2UserMember
            // 
            this.cbFontSizeRef2UserMember.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem21.DataValue = "Large";
            valueListItem21.DisplayText = "Large";
            valueListItem22.DataValue = "Small";
            valueListItem22.DisplayText = "Small";
            valueListItem23.DataValue = "ExtraLarge";
            valueListItem23.DisplayText = "Extra Large";
            valueListItem24.DataValue = "Alpine";
            valueListItem24.DisplayText = "Alpine";
            this.cbFontSizeRef2UserMember.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem21,
            valueListItem22,
            valueListItem23,
            valueListItem24});
            this.cbFontSizeRef2UserMember.Location = new System.Drawing.Point(270, 445);
            this.cbFontSizeRef2UserMember.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSizeRef2UserMember.Name = "cbFontSizeRef2UserMember";
            this.cbFontSizeRef2UserMember.Size = new System.Drawing.Size(82, 21);
            this.cbFontSizeRef2UserMember.TabIndex = 60;
            // 
            // ultraLabel74
            // 
            appearance15.TextHAlignAsString = "Left";
            appearance15.TextVAlignAsString = "Middle";
            this.ultraLabel74.Appearance = appearance15;
            this.ultraLabel74.Location = new System.Drawing.Point(358, 589);
            this.ultraLabel74.Name = "ultraLabel74";
            this.ultraLabel74.Size = new System.Drawing.Size(65, 23);
            this.ultraLabel74.TabIndex = 61;
            this.ultraLabel74.Text = "Font Size";
            // 
            // lblFontSize2Plot
            // 
            appearance16.TextHAlignAsString = "Left";
            appearance16.TextVAlignAsString = "Middle";
            this.lblFontSize2Plot.Appearance = appearance16;
            this.lblFontSize2Plot.Location = new System.Drawing.Point(192, 297);
            this.lblFontSize2Plot.Name = "lblFontSize2Plot";
            this.lblFontSize2Plot.Size = new System.Drawing.Size(72, 23);
            this.lblFontSize2Plot.TabIndex = 59;
            this.lblFontSize2Plot.Text = "Font Size";
            // 
            // ultraLabel75
            // 
            appearance17.TextHAlignAsString = "Left";
            appearance17.TextVAlignAsString = "Middle";
            this.ultraLabel75.Appearance = appearance17;
            this.ultraLabel75.Location = new System.Drawing.Point(358, 443);
            this.ultraLabel75.Name = "ultraLabel75";
            this.ultraLabel75.Size = new System.Drawing.Size(65, 23);
            this.ultraLabel75.TabIndex = 61;
            this.ultraLabel75.Text = "Font Size";
            // 
            // cbFontSizeRef3IntersectionLbls
            // 
            this.cbFontSizeRef3IntersectionLbls.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem41.DataValue = "Large";
            valueListItem41.DisplayText = "Large";
            valueListItem42.DataValue = "Small";
            valueListItem42.DisplayText = "Small";
            valueListItem43.DataValue = "ExtraLarge";
            valueListItem43.DisplayText = "Extra Large";
            valueListItem44.DataValue = "Alpine";
            valueListItem44.DisplayText = "Alpine";
            this.cbFontSizeRef3IntersectionLbls.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem41,
            valueListItem42,
            valueListItem43,
            valueListItem44});
            this.cbFontSizeRef3IntersectionLbls.Location = new System.Drawing.Point(437, 592);
            this.cbFontSizeRef3IntersectionLbls.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSizeRef3IntersectionLbls.Name = "cbFontSizeRef3IntersectionLbls";
            this.cbFontSizeRef3IntersectionLbls.Size = new System.Drawing.Size(82, 21);
            this.cbFontSizeRef3IntersectionLbls.TabIndex = 62;
            // 
            // cbFontSize2Plot
            // 
            this.cbFontSize2Plot.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem45.DataValue = "Large";
            valueListItem45.DisplayText = "Large";
            valueListItem46.DataValue = "Small";
            valueListItem46.DisplayText = "Small";
            valueListItem47.DataValue = "ExtraLarge";
            valueListItem47.DisplayText = "Extra Large";
            valueListItem48.DataValue = "Alpine";
            valueListItem48.DisplayText = "Alpine";
            this.cbFontSize2Plot.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem45,
            valueListItem46,
            valueListItem47,
            valueListItem48});
            this.cbFontSize2Plot.Location = new System.Drawing.Point(270, 298);
            this.cbFontSize2Plot.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSize2Plot.Name = "cbFontSize2Plot";
            this.cbFontSize2Plot.Size = new System.Drawing.Size(82, 21);
            this.cbFontSize2Plot.TabIndex = 60;
            // 
            // cbFontSizeRef3UserMember
            // 
            this.cbFontSizeRef3UserMember.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem61.DataValue = "Large";
            valueListItem61.DisplayText = "Large";
            valueListItem62.DataValue = "Small";
            valueListItem62.DisplayText = "Small";
            valueListItem63.DataValue = "ExtraLarge";
            valueListItem63.DisplayText = "Extra Large";
            valueListItem64.DataValue = "Alpine";
            valueListItem64.DisplayText = "Alpine";
            this.cbFontSizeRef3UserMember.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem61,
            valueListItem62,
            valueListItem63,
            valueListItem64});
            this.cbFontSizeRef3UserMember.Location = new System.Drawing.Point(437, 446);
            this.cbFontSizeRef3UserMember.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSizeRef3UserMember.Name = "cbFontSizeRef3UserMember";
            this.cbFontSizeRef3UserMember.Size = new System.Drawing.Size(82, 21);
            this.cbFontSizeRef3UserMember.TabIndex = 62;
            // 
            // ultraLabel76
            // 
            appearance18.TextHAlignAsString = "Left";
            appearance18.TextVAlignAsString = "Middle";
            this.ultraLabel76.Appearance = appearance18;
            this.ultraLabel76.Location = new System.Drawing.Point(522, 590);
            this.ultraLabel76.Name = "ultraLabel76";
            this.ultraLabel76.Size = new System.Drawing.Size(65, 23);
            this.ultraLabel76.TabIndex = 63;
            this.ultraLabel76.Text = "Font Size";
            // 
            // lblFontSize3Plot
            // 
            appearance19.TextHAlignAsString = "Left";
            appearance19.TextVAlignAsString = "Middle";
            this.lblFontSize3Plot.Appearance = appearance19;
            this.lblFontSize3Plot.Location = new System.Drawing.Point(358, 296);
            this.lblFontSize3Plot.Name = "lblFontSize3Plot";
            this.lblFontSize3Plot.Size = new System.Drawing.Size(65, 23);
            this.lblFontSize3Plot.TabIndex = 61;
            this.lblFontSize3Plot.Text = "Font Size";
            // 
            // ultraLabel77
            // 
            appearance20.TextHAlignAsString = "Left";
            appearance20.TextVAlignAsString = "Middle";
            this.ultraLabel77.Appearance = appearance20;
            this.ultraLabel77.Location = new System.Drawing.Point(522, 444);
            this.ultraLabel77.Name = "ultraLabel77";
            this.ultraLabel77.Size = new System.Drawing.Size(65, 23);
            this.ultraLabel77.TabIndex = 63;
            this.ultraLabel77.Text = "Font Size";
            // 
            // cbFontSizeRef4IntersectionLbls
            // 
            this.cbFontSizeRef4IntersectionLbls.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem81.DataValue = "Large";
            valueListItem81.DisplayText = "Large";
            valueListItem82.DataValue = "Small";
            valueListItem82.DisplayText = "Small";
            valueListItem83.DataValue = "ExtraLarge";
            valueListItem83.DisplayText = "Extra Large";
            valueListItem84.DataValue = "Alpine";
            valueListItem84.DisplayText = "Alpine";
            this.cbFontSizeRef4IntersectionLbls.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem81,
            valueListItem82,
            valueListItem83,
            valueListItem84});
            this.cbFontSizeRef4IntersectionLbls.Location = new System.Drawing.Point(600, 593);
            this.cbFontSizeRef4IntersectionLbls.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSizeRef4IntersectionLbls.Name = "cbFontSizeRef4IntersectionLbls";
            this.cbFontSizeRef4IntersectionLbls.Size = new System.Drawing.Size(82, 21);
            this.cbFontSizeRef4IntersectionLbls.TabIndex = 64;
            // 
            // cbFontSize3Plot
            // 
            this.cbFontSize3Plot.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem85.DataValue = "Large";
            valueListItem85.DisplayText = "Large";
            valueListItem86.DataValue = "Small";
            valueListItem86.DisplayText = "Small";
            valueListItem87.DataValue = "ExtraLarge";
            valueListItem87.DisplayText = "Extra Large";
            valueListItem88.DataValue = "Alpine";
            valueListItem88.DisplayText = "Alpine";
            this.cbFontSize3Plot.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem85,
            valueListItem86,
            valueListItem87,
            valueListItem88});
            this.cbFontSize3Plot.Location = new System.Drawing.Point(437, 299);
            this.cbFontSize3Plot.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSize3Plot.Name = "cbFontSize3Plot";
            this.cbFontSize3Plot.Size = new System.Drawing.Size(82, 21);
            this.cbFontSize3Plot.TabIndex = 62;
            // 
            // cbFontSizeRef4UserMember
            // 
            this.cbFontSizeRef4UserMember.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem101.DataValue = "Large";
            valueListItem101.DisplayText = "Large";
            valueListItem102.DataValue = "Small";
            valueListItem102.DisplayText = "Small";
            valueListItem103.DataValue = "ExtraLarge";
            valueListItem103.DisplayText = "Extra Large";
            valueListItem104.DataValue = "Alpine";
            valueListItem104.DisplayText = "Alpine";
            this.cbFontSizeRef4UserMember.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem101,
            valueListItem102,
            valueListItem103,
            valueListItem104});
            this.cbFontSizeRef4UserMember.Location = new System.Drawing.Point(600, 447);
            this.cbFontSizeRef4UserMember.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSizeRef4UserMember.Name = "cbFontSizeRef4UserMember";
            this.cbFontSizeRef4UserMember.Size = new System.Drawing.Size(82, 21);
            this.cbFontSizeRef4UserMember.TabIndex = 64;
            // 
            // lblFontSize4Plot
            // 
            appearance21.TextHAlignAsString = "Left";
            appearance21.TextVAlignAsString = "Middle";
            this.lblFontSize4Plot.Appearance = appearance21;
            this.lblFontSize4Plot.Location = new System.Drawing.Point(522, 297);
            this.lblFontSize4Plot.Name = "lblFontSize4Plot";
            this.lblFontSize4Plot.Size = new System.Drawing.Size(65, 23);
            this.lblFontSize4Plot.TabIndex = 63;
            this.lblFontSize4Plot.Text = "Font Size";
            // 
            // cbFontSize4Plot
            // 
            this.cbFontSize4Plot.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem105.DataValue = "Large";
            valueListItem105.DisplayText = "Large";
            valueListItem106.DataValue = "Small";
            valueListItem106.DisplayText = "Small";
            valueListItem107.DataValue = "ExtraLarge";
            valueListItem107.DisplayText = "Extra Large";
            valueListItem108.DataValue = "Alpine";
            valueListItem108.DisplayText = "Alpine";
            this.cbFontSize4Plot.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem105,
            valueListItem106,
            valueListItem107,
            valueListItem108});
            this.cbFontSize4Plot.Location = new System.Drawing.Point(600, 300);
            this.cbFontSize4Plot.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSize4Plot.Name = "cbFontSize4Plot";
            this.cbFontSize4Plot.Size = new System.Drawing.Size(82, 21);
            this.cbFontSize4Plot.TabIndex = 64;
            // 
            // ultraTabPageControl13
            // 
            this.ultraTabPageControl13.Controls.Add(this.panelLabelOperations2);
            this.ultraTabPageControl13.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl13.Name = "ultraTabPageControl13";
            this.ultraTabPageControl13.Size = new System.Drawing.Size(688, 650);
            // 
            // panelLabelOperations2
            // 
            this.panelLabelOperations2.BackColor = System.Drawing.Color.White;
            this.panelLabelOperations2.Controls.Add(this.txtLabelEndofCart);
            this.panelLabelOperations2.Controls.Add(this.ultraLabel80);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrintCartLabelsEndofCart);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrintEndofCart);
            this.panelLabelOperations2.Controls.Add(this.spnLabelLocation);
            this.panelLabelOperations2.Controls.Add(this.lblLabelLocation);
            this.panelLabelOperations2.Controls.Add(this.cntrlCollisionStepsEndofCarts);
            this.panelLabelOperations2.Controls.Add(this.cntrlCollisionStepsHoleLabel);
            this.panelLabelOperations2.Controls.Add(this.cntrlCollisionStepsAccessoryLabel);
            this.panelLabelOperations2.Controls.Add(this.spnHoleLabelFlex);
            this.panelLabelOperations2.Controls.Add(this.spnCartLabelFlex);
            this.panelLabelOperations2.Controls.Add(this.spnAccessoryLabelFlex);
            this.panelLabelOperations2.Controls.Add(this.lblTextDirection2Accessory);
            this.panelLabelOperations2.Controls.Add(this.cbFont4End);
            this.panelLabelOperations2.Controls.Add(this.lblFont4End);
            this.panelLabelOperations2.Controls.Add(this.cbFont3End);
            this.panelLabelOperations2.Controls.Add(this.lblFont3End);
            this.panelLabelOperations2.Controls.Add(this.cbFont2End);
            this.panelLabelOperations2.Controls.Add(this.lblFont2End);
            this.panelLabelOperations2.Controls.Add(this.cbFont1End);
            this.panelLabelOperations2.Controls.Add(this.lblFont1End);
            this.panelLabelOperations2.Controls.Add(this.cbText4End);
            this.panelLabelOperations2.Controls.Add(this.lblText4End);
            this.panelLabelOperations2.Controls.Add(this.cbText3End);
            this.panelLabelOperations2.Controls.Add(this.lblText3End);
            this.panelLabelOperations2.Controls.Add(this.cbText2End);
            this.panelLabelOperations2.Controls.Add(this.lblText2End);
            this.panelLabelOperations2.Controls.Add(this.cbText1End);
            this.panelLabelOperations2.Controls.Add(this.lblText1End);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint4EndofCarts);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint3EndofCarts);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint2EndofCarts);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint1EndofCarts);
            this.panelLabelOperations2.Controls.Add(this.lblLabel);
            this.panelLabelOperations2.Controls.Add(this.ultraLabel115);
            this.panelLabelOperations2.Controls.Add(this.lblEndofCart);
            this.panelLabelOperations2.Controls.Add(this.cbFont4Hole);
            this.panelLabelOperations2.Controls.Add(this.lblFont4Hole);
            this.panelLabelOperations2.Controls.Add(this.cbFont3Hole);
            this.panelLabelOperations2.Controls.Add(this.lblFont3Hole);
            this.panelLabelOperations2.Controls.Add(this.cbFont2Hole);
            this.panelLabelOperations2.Controls.Add(this.lblFont2Hole);
            this.panelLabelOperations2.Controls.Add(this.cbFont1Hole);
            this.panelLabelOperations2.Controls.Add(this.lblFont1Hole);
            this.panelLabelOperations2.Controls.Add(this.cbText4Hole);
            this.panelLabelOperations2.Controls.Add(this.lblText4Hole);
            this.panelLabelOperations2.Controls.Add(this.cbText3Hole);
            this.panelLabelOperations2.Controls.Add(this.lblText3Hole);
            this.panelLabelOperations2.Controls.Add(this.cbText2Hole);
            this.panelLabelOperations2.Controls.Add(this.lblText2Hole);
            this.panelLabelOperations2.Controls.Add(this.cbText1Hole);
            this.panelLabelOperations2.Controls.Add(this.lblText1Hole);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint4Hole);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint3Hole);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint2Hole);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint1Hole);
            this.panelLabelOperations2.Controls.Add(this.txtCollisionStepsEndofCart);
            this.panelLabelOperations2.Controls.Add(this.txtCollisionStepsHole);
            this.panelLabelOperations2.Controls.Add(this.ultraLabel79);
            this.panelLabelOperations2.Controls.Add(this.lblCollisionStepsHole);
            this.panelLabelOperations2.Controls.Add(this.lblHoelLabelFlex);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrintHoleLabels);
            this.panelLabelOperations2.Controls.Add(this.ultraLabel83);
            this.panelLabelOperations2.Controls.Add(this.lblHoleLabels);
            this.panelLabelOperations2.Controls.Add(this.cbFontSize4Accessory);
            this.panelLabelOperations2.Controls.Add(this.lblFontSize4Accessory);
            this.panelLabelOperations2.Controls.Add(this.cbFontSize3Accessory);
            this.panelLabelOperations2.Controls.Add(this.lblFontSize3Accessory);
            this.panelLabelOperations2.Controls.Add(this.cbFontSize2Accessory);
            this.panelLabelOperations2.Controls.Add(this.lblFontSize2Accessory);
            this.panelLabelOperations2.Controls.Add(this.cbFontSize1Accessory);
            this.panelLabelOperations2.Controls.Add(this.lblFontSize1Accessory);
            this.panelLabelOperations2.Controls.Add(this.cbTextDirection4Accessory);
            this.panelLabelOperations2.Controls.Add(this.lblTextDirection4Accessory);
            this.panelLabelOperations2.Controls.Add(this.cbTextDirection3Accessory);
            this.panelLabelOperations2.Controls.Add(this.lblTextDirection3Accessory);
            this.panelLabelOperations2.Controls.Add(this.cbTextDirection2Accessory);
            this.panelLabelOperations2.Controls.Add(this.cbTextDirection1Accessory);
            this.panelLabelOperations2.Controls.Add(this.lblTextDirection1Accessory);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint4Accessory);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint3Accessory);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint2Accessory);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrint1Accessory);
            this.panelLabelOperations2.Controls.Add(this.txtCollisionStepsAccessory);
            this.panelLabelOperations2.Controls.Add(this.lblCollisionSteps);
            this.panelLabelOperations2.Controls.Add(this.lblAccessoryLabelFlex);
            this.panelLabelOperations2.Controls.Add(this.ckbxPrintAccessoryLabels);
            this.panelLabelOperations2.Controls.Add(this.ultraLabel63);
            this.panelLabelOperations2.Controls.Add(this.lblAccessoryLabels);
            this.panelLabelOperations2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelLabelOperations2.Location = new System.Drawing.Point(0, 0);
            this.panelLabelOperations2.Name = "panelLabelOperations2";
            this.panelLabelOperations2.Size = new System.Drawing.Size(688, 650);
            this.panelLabelOperations2.TabIndex = 0;
            // 
            // txtLabelEndofCart
            // 
            this.txtLabelEndofCart.Location = new System.Drawing.Point(270, 558);
            this.txtLabelEndofCart.Name = "txtLabelEndofCart";
            this.txtLabelEndofCart.Size = new System.Drawing.Size(139, 21);
            this.txtLabelEndofCart.TabIndex = 142;
            // 
            // ultraLabel80
            // 
            appearance22.TextHAlignAsString = "Left";
            appearance22.TextVAlignAsString = "Middle";
            this.ultraLabel80.Appearance = appearance22;
            this.ultraLabel80.Location = new System.Drawing.Point(192, 557);
            this.ultraLabel80.Margin = new System.Windows.Forms.Padding(5);
            this.ultraLabel80.Name = "ultraLabel80";
            this.ultraLabel80.Size = new System.Drawing.Size(100, 23);
            this.ultraLabel80.TabIndex = 141;
            this.ultraLabel80.Text = "Label";
            // 
            // ckbxPrintCartLabelsEndofCart
            // 
            this.ckbxPrintCartLabelsEndofCart.Location = new System.Drawing.Point(30, 405);
            this.ckbxPrintCartLabelsEndofCart.Margin = new System.Windows.Forms.Padding(2);
            this.ckbxPrintCartLabelsEndofCart.Name = "ckbxPrintCartLabelsEndofCart";
            this.ckbxPrintCartLabelsEndofCart.Size = new System.Drawing.Size(199, 20);
            this.ckbxPrintCartLabelsEndofCart.TabIndex = 140;
            this.ckbxPrintCartLabelsEndofCart.Text = "Print Cart Labels";
            // 
            // ckbxPrintEndofCart
            // 
            this.ckbxPrintEndofCart.Location = new System.Drawing.Point(30, 558);
            this.ckbxPrintEndofCart.Margin = new System.Windows.Forms.Padding(2);
            this.ckbxPrintEndofCart.Name = "ckbxPrintEndofCart";
            this.ckbxPrintEndofCart.Size = new System.Drawing.Size(199, 20);
            this.ckbxPrintEndofCart.TabIndex = 139;
            this.ckbxPrintEndofCart.Text = "Print End of Cart Label";
            // 
            // spnLabelLocation
            // 
            this.spnLabelLocation.Location = new System.Drawing.Point(597, 557);
            this.spnLabelLocation.MaskInput = "nnn.nn";
            this.spnLabelLocation.MaxValue = 100;
            this.spnLabelLocation.MinValue = 0;
            this.spnLabelLocation.Name = "spnLabelLocation";
            this.spnLabelLocation.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnLabelLocation.PromptChar = ' ';
            this.spnLabelLocation.Size = new System.Drawing.Size(81, 21);
            this.spnLabelLocation.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.spnLabelLocation.TabIndex = 138;
            // 
            // lblLabelLocation
            // 
            appearance23.TextHAlignAsString = "Left";
            appearance23.TextVAlignAsString = "Middle";
            this.lblLabelLocation.Appearance = appearance23;
            this.lblLabelLocation.Location = new System.Drawing.Point(434, 557);
            this.lblLabelLocation.Margin = new System.Windows.Forms.Padding(5);
            this.lblLabelLocation.Name = "lblLabelLocation";
            this.lblLabelLocation.Size = new System.Drawing.Size(107, 23);
            this.lblLabelLocation.TabIndex = 137;
            this.lblLabelLocation.Text = "Label Location (mm)";
            // 
            // spnHoleLabelFlex
            // 
            this.spnHoleLabelFlex.Location = new System.Drawing.Point(597, 221);
            this.spnHoleLabelFlex.MaskInput = "nnnnnn.nn";
            this.spnHoleLabelFlex.MaxValue = 100000;
            this.spnHoleLabelFlex.MinValue = 0;
            this.spnHoleLabelFlex.Name = "spnHoleLabelFlex";
            this.spnHoleLabelFlex.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnHoleLabelFlex.PromptChar = ' ';
            this.spnHoleLabelFlex.Size = new System.Drawing.Size(81, 21);
            this.spnHoleLabelFlex.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.spnHoleLabelFlex.TabIndex = 133;
            // 
            // spnCartLabelFlex
            // 
            this.spnCartLabelFlex.Location = new System.Drawing.Point(597, 402);
            this.spnCartLabelFlex.MaskInput = "nnnnnn.nn";
            this.spnCartLabelFlex.MaxValue = 100000;
            this.spnCartLabelFlex.MinValue = 0;
            this.spnCartLabelFlex.Name = "spnCartLabelFlex";
            this.spnCartLabelFlex.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnCartLabelFlex.PromptChar = ' ';
            this.spnCartLabelFlex.Size = new System.Drawing.Size(81, 21);
            this.spnCartLabelFlex.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.spnCartLabelFlex.TabIndex = 132;
            // 
            // spnAccessoryLabelFlex
            // 
            this.spnAccessoryLabelFlex.Location = new System.Drawing.Point(597, 39);
            this.spnAccessoryLabelFlex.MaskInput = "nnnnnn.nn";
            this.spnAccessoryLabelFlex.MaxValue = 100000;
            this.spnAccessoryLabelFlex.MinValue = 0;
            this.spnAccessoryLabelFlex.Name = "spnAccessoryLabelFlex";
            this.spnAccessoryLabelFlex.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnAccessoryLabelFlex.PromptChar = ' ';
            this.spnAccessoryLabelFlex.Size = new System.Drawing.Size(81, 21);
            this.spnAccessoryLabelFlex.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.spnAccessoryLabelFlex.TabIndex = 130;
            // 
            // lblTextDirection2Accessory
            // 
            appearance24.TextHAlignAsString = "Left";
            appearance24.TextVAlignAsString = "Middle";
            this.lblTextDirection2Accessory.Appearance = appearance24;
            this.lblTextDirection2Accessory.Location = new System.Drawing.Point(192, 133);
            this.lblTextDirection2Accessory.Name = "lblTextDirection2Accessory";
            this.lblTextDirection2Accessory.Size = new System.Drawing.Size(77, 23);
            this.lblTextDirection2Accessory.TabIndex = 129;
            this.lblTextDirection2Accessory.Text = "Text Direction";
            // 
            // cbFont4End
            // 
            this.cbFont4End.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem161.DataValue = "Large";
            valueListItem161.DisplayText = "Large";
            valueListItem162.DataValue = "Small";
            valueListItem162.DisplayText = "Small";
            valueListItem163.DataValue = "ExtraLarge";
            valueListItem163.DisplayText = "Extra Large";
            valueListItem164.DataValue = "Alpine";
            valueListItem164.DisplayText = "Alpine";
            this.cbFont4End.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem161,
            valueListItem162,
            valueListItem163,
            valueListItem164});
            this.cbFont4End.Location = new System.Drawing.Point(597, 529);
            this.cbFont4End.Margin = new System.Windows.Forms.Padding(5);
            this.cbFont4End.Name = "cbFont4End";
            this.cbFont4End.Size = new System.Drawing.Size(81, 21);
            this.cbFont4End.TabIndex = 128;
            // 
            // lblFont4End
            // 
            appearance25.TextHAlignAsString = "Left";
            appearance25.TextVAlignAsString = "Middle";
            this.lblFont4End.Appearance = appearance25;
            this.lblFont4End.Location = new System.Drawing.Point(520, 529);
            this.lblFont4End.Name = "lblFont4End";
            this.lblFont4End.Size = new System.Drawing.Size(65, 23);
            this.lblFont4End.TabIndex = 127;
            this.lblFont4End.Text = "Font Size";
            // 
            // cbFont3End
            // 
            this.cbFont3End.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem165.DataValue = "Large";
            valueListItem165.DisplayText = "Large";
            valueListItem166.DataValue = "Small";
            valueListItem166.DisplayText = "Small";
            valueListItem167.DataValue = "ExtraLarge";
            valueListItem167.DisplayText = "Extra Large";
            valueListItem168.DataValue = "Alpine";
            valueListItem168.DisplayText = "Alpine";
            this.cbFont3End.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem165,
            valueListItem166,
            valueListItem167,
            valueListItem168});
            this.cbFont3End.Location = new System.Drawing.Point(434, 529);
            this.cbFont3End.Margin = new System.Windows.Forms.Padding(5);
            this.cbFont3End.Name = "cbFont3End";
            this.cbFont3End.Size = new System.Drawing.Size(81, 21);
            this.cbFont3End.TabIndex = 126;
            // 
            // lblFont3End
            // 
            appearance26.TextHAlignAsString = "Left";
            appearance26.TextVAlignAsString = "Middle";
            this.lblFont3End.Appearance = appearance26;
            this.lblFont3End.Location = new System.Drawing.Point(359, 529);
            this.lblFont3End.Name = "lblFont3End";
            this.lblFont3End.Size = new System.Drawing.Size(65, 23);
            this.lblFont3End.TabIndex = 125;
            this.lblFont3End.Text = "Font Size";
            // 
            // cbFont2End
            // 
            this.cbFont2End.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem169.DataValue = "Large";
            valueListItem169.DisplayText = "Large";
            valueListItem170.DataValue = "Small";
            valueListItem170.DisplayText = "Small";
            valueListItem171.DataValue = "ExtraLarge";
            valueListItem171.DisplayText = "Extra Large";
            valueListItem172.DataValue = "Alpine";
            valueListItem172.DisplayText = "Alpine";
            this.cbFont2End.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem169,
            valueListItem170,
            valueListItem171,
            valueListItem172});
            this.cbFont2End.Location = new System.Drawing.Point(270, 529);
            this.cbFont2End.Margin = new System.Windows.Forms.Padding(5);
            this.cbFont2End.Name = "cbFont2End";
            this.cbFont2End.Size = new System.Drawing.Size(81, 21);
            this.cbFont2End.TabIndex = 124;
            // 
            // lblFont2End
            // 
            appearance27.TextHAlignAsString = "Left";
            appearance27.TextVAlignAsString = "Middle";
            this.lblFont2End.Appearance = appearance27;
            this.lblFont2End.Location = new System.Drawing.Point(192, 528);
            this.lblFont2End.Name = "lblFont2End";
            this.lblFont2End.Size = new System.Drawing.Size(65, 23);
            this.lblFont2End.TabIndex = 123;
            this.lblFont2End.Text = "Font Size";
            // 
            // cbFont1End
            // 
            this.cbFont1End.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem173.DataValue = "Large";
            valueListItem173.DisplayText = "Large";
            valueListItem174.DataValue = "Small";
            valueListItem174.DisplayText = "Small";
            valueListItem175.DataValue = "ExtraLarge";
            valueListItem175.DisplayText = "Extra Large";
            valueListItem176.DataValue = "Alpine";
            valueListItem176.DisplayText = "Alpine";
            this.cbFont1End.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem173,
            valueListItem174,
            valueListItem175,
            valueListItem176});
            this.cbFont1End.Location = new System.Drawing.Point(105, 529);
            this.cbFont1End.Margin = new System.Windows.Forms.Padding(5);
            this.cbFont1End.Name = "cbFont1End";
            this.cbFont1End.Size = new System.Drawing.Size(81, 21);
            this.cbFont1End.TabIndex = 122;
            // 
            // lblFont1End
            // 
            appearance28.TextHAlignAsString = "Left";
            appearance28.TextVAlignAsString = "Middle";
            this.lblFont1End.Appearance = appearance28;
            this.lblFont1End.Location = new System.Drawing.Point(30, 528);
            this.lblFont1End.Name = "lblFont1End";
            this.lblFont1End.Size = new System.Drawing.Size(65, 23);
            this.lblFont1End.TabIndex = 121;
            this.lblFont1End.Text = "Font Size";
            // 
            // cbText4End
            // 
            this.cbText4End.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem177.DataValue = "Normal";
            valueListItem177.DisplayText = "Normal";
            valueListItem178.DataValue = "VerticalLeft";
            valueListItem178.DisplayText = "Vertical Left";
            valueListItem179.DataValue = "VerticalRight";
            valueListItem179.DisplayText = "Vertical Right";
            valueListItem180.DataValue = "UpsideDown";
            valueListItem180.DisplayText = "Upside Down";
            this.cbText4End.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem177,
            valueListItem178,
            valueListItem179,
            valueListItem180});
            this.cbText4End.Location = new System.Drawing.Point(597, 499);
            this.cbText4End.Margin = new System.Windows.Forms.Padding(5);
            this.cbText4End.Name = "cbText4End";
            this.cbText4End.Size = new System.Drawing.Size(81, 21);
            this.cbText4End.TabIndex = 120;
            // 
            // lblText4End
            // 
            appearance29.TextHAlignAsString = "Left";
            appearance29.TextVAlignAsString = "Middle";
            this.lblText4End.Appearance = appearance29;
            this.lblText4End.Location = new System.Drawing.Point(520, 498);
            this.lblText4End.Name = "lblText4End";
            this.lblText4End.Size = new System.Drawing.Size(78, 23);
            this.lblText4End.TabIndex = 119;
            this.lblText4End.Text = "Text Direction";
            // 
            // cbText3End
            // 
            this.cbText3End.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem181.DataValue = "Normal";
            valueListItem181.DisplayText = "Normal";
            valueListItem182.DataValue = "VerticalLeft";
            valueListItem182.DisplayText = "Vertical Left";
            valueListItem183.DataValue = "VerticalRight";
            valueListItem183.DisplayText = "Vertical Right";
            valueListItem184.DataValue = "UpsideDown";
            valueListItem184.DisplayText = "Upside Down";
            this.cbText3End.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem181,
            valueListItem182,
            valueListItem183,
            valueListItem184});
            this.cbText3End.Location = new System.Drawing.Point(434, 499);
            this.cbText3End.Margin = new System.Windows.Forms.Padding(5);
            this.cbText3End.Name = "cbText3End";
            this.cbText3End.Size = new System.Drawing.Size(81, 21);
            this.cbText3End.TabIndex = 118;
            // 
            // lblText3End
            // 
            appearance30.TextHAlignAsString = "Left";
            appearance30.TextVAlignAsString = "Middle";
            this.lblText3End.Appearance = appearance30;
            this.lblText3End.Location = new System.Drawing.Point(359, 498);
            this.lblText3End.Name = "lblText3End";
            this.lblText3End.Size = new System.Drawing.Size(79, 23);
            this.lblText3End.TabIndex = 117;
            this.lblText3End.Text = "Text Direction";
            // 
            // cbText2End
            // 
            this.cbText2End.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem185.DataValue = "Normal";
            valueListItem185.DisplayText = "Normal";
            valueListItem186.DataValue = "VerticalLeft";
            valueListItem186.DisplayText = "Vertical Left";
            valueListItem187.DataValue = "VerticalRight";
            valueListItem187.DisplayText = "Vertical Right";
            valueListItem188.DataValue = "UpsideDown";
            valueListItem188.DisplayText = "Upside Down";
            this.cbText2End.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem185,
            valueListItem186,
            valueListItem187,
            valueListItem188});
            this.cbText2End.Location = new System.Drawing.Point(270, 498);
            this.cbText2End.Margin = new System.Windows.Forms.Padding(5);
            this.cbText2End.Name = "cbText2End";
            this.cbText2End.Size = new System.Drawing.Size(81, 21);
            this.cbText2End.TabIndex = 116;
            // 
            // lblText2End
            // 
            appearance31.TextHAlignAsString = "Left";
            appearance31.TextVAlignAsString = "Middle";
            this.lblText2End.Appearance = appearance31;
            this.lblText2End.Location = new System.Drawing.Point(192, 497);
            this.lblText2End.Name = "lblText2End";
            this.lblText2End.Size = new System.Drawing.Size(77, 23);
            this.lblText2End.TabIndex = 115;
            this.lblText2End.Text = "Text Direction";
            // 
            // cbText1End
            // 
            this.cbText1End.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem189.DataValue = "Normal";
            valueListItem189.DisplayText = "Normal";
            valueListItem190.DataValue = "VerticalLeft";
            valueListItem190.DisplayText = "Vertical Left";
            valueListItem191.DataValue = "VerticalRight";
            valueListItem191.DisplayText = "Vertical Right";
            valueListItem192.DataValue = "UpsideDown";
            valueListItem192.DisplayText = "Upside Down";
            this.cbText1End.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem189,
            valueListItem190,
            valueListItem191,
            valueListItem192});
            this.cbText1End.Location = new System.Drawing.Point(105, 499);
            this.cbText1End.Margin = new System.Windows.Forms.Padding(5);
            this.cbText1End.Name = "cbText1End";
            this.cbText1End.Size = new System.Drawing.Size(81, 21);
            this.cbText1End.TabIndex = 114;
            // 
            // lblText1End
            // 
            appearance32.TextHAlignAsString = "Left";
            appearance32.TextVAlignAsString = "Middle";
            this.lblText1End.Appearance = appearance32;
            this.lblText1End.Location = new System.Drawing.Point(30, 496);
            this.lblText1End.Name = "lblText1End";
            this.lblText1End.Size = new System.Drawing.Size(77, 23);
            this.lblText1End.TabIndex = 113;
            this.lblText1End.Text = "Text Direction";
            // 
            // ckbxPrint4EndofCarts
            // 
            this.ckbxPrint4EndofCarts.Location = new System.Drawing.Point(520, 468);
            this.ckbxPrint4EndofCarts.Name = "ckbxPrint4EndofCarts";
            this.ckbxPrint4EndofCarts.Size = new System.Drawing.Size(161, 20);
            this.ckbxPrint4EndofCarts.TabIndex = 110;
            this.ckbxPrint4EndofCarts.Text = "Print to Reference Side 4";
            // 
            // ckbxPrint3EndofCarts
            // 
            this.ckbxPrint3EndofCarts.Location = new System.Drawing.Point(359, 468);
            this.ckbxPrint3EndofCarts.Name = "ckbxPrint3EndofCarts";
            this.ckbxPrint3EndofCarts.Size = new System.Drawing.Size(152, 20);
            this.ckbxPrint3EndofCarts.TabIndex = 109;
            this.ckbxPrint3EndofCarts.Text = "Print to Reference Side 3";
            // 
            // ckbxPrint2EndofCarts
            // 
            this.ckbxPrint2EndofCarts.Location = new System.Drawing.Point(192, 468);
            this.ckbxPrint2EndofCarts.Name = "ckbxPrint2EndofCarts";
            this.ckbxPrint2EndofCarts.Size = new System.Drawing.Size(152, 20);
            this.ckbxPrint2EndofCarts.TabIndex = 112;
            this.ckbxPrint2EndofCarts.Text = "Print to Reference Side 2";
            // 
            // ckbxPrint1EndofCarts
            // 
            this.ckbxPrint1EndofCarts.Location = new System.Drawing.Point(30, 468);
            this.ckbxPrint1EndofCarts.Name = "ckbxPrint1EndofCarts";
            this.ckbxPrint1EndofCarts.Size = new System.Drawing.Size(156, 20);
            this.ckbxPrint1EndofCarts.TabIndex = 111;
            this.ckbxPrint1EndofCarts.Text = "Print to Reference Side 1";
            // 
            // lblLabel
            // 
            appearance33.TextHAlignAsString = "Left";
            appearance33.TextVAlignAsString = "Middle";
            this.lblLabel.Appearance = appearance33;
            this.lblLabel.Location = new System.Drawing.Point(434, 402);
            this.lblLabel.Margin = new System.Windows.Forms.Padding(5);
            this.lblLabel.Name = "lblLabel";
            this.lblLabel.Size = new System.Drawing.Size(124, 23);
            this.lblLabel.TabIndex = 100;
            this.lblLabel.Text = "Cart Label Flex (mm)";
            // 
            // ultraLabel115
            // 
            appearance34.BackColor = System.Drawing.Color.Gray;
            appearance34.BackColor2 = System.Drawing.Color.Silver;
            appearance34.TextHAlignAsString = "Center";
            appearance34.TextVAlignAsString = "Middle";
            this.ultraLabel115.Appearance = appearance34;
            this.ultraLabel115.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel115.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel115.Location = new System.Drawing.Point(91, 386);
            this.ultraLabel115.Name = "ultraLabel115";
            this.ultraLabel115.Size = new System.Drawing.Size(563, 1);
            this.ultraLabel115.TabIndex = 98;
            this.ultraLabel115.Text = "ultraLabel1";
            // 
            // lblEndofCart
            // 
            appearance35.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance35.TextHAlignAsString = "Left";
            appearance35.TextVAlignAsString = "Middle";
            this.lblEndofCart.Appearance = appearance35;
            this.lblEndofCart.Location = new System.Drawing.Point(17, 375);
            this.lblEndofCart.Name = "lblEndofCart";
            this.lblEndofCart.Size = new System.Drawing.Size(78, 23);
            this.lblEndofCart.TabIndex = 97;
            this.lblEndofCart.Text = "Cart Labels";
            // 
            // cbFont4Hole
            // 
            this.cbFont4Hole.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
        }
    }
}
