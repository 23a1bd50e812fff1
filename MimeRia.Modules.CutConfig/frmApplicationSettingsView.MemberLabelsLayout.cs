/*
 * Lays out the plot, user and intersection member-label sections of the settings form: section
 * headings, separator lines, read-only collision-step boxes with "..." drop-down buttons,
 * reference-side checkboxes, and text-direction and font-size lists.
 */
using System.Resources;
using System.Windows.Forms;
using System.Collections.Generic;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;

using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;

using MimeRia.Modules.CutConfig.Interface;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library;

#region Global Directive


#endregion

namespace MimeRia.Modules.CutConfig
{
    public partial class frmApplicationSettingsView : Form, IApplicationSettingsView
    {
        /// <summary>
        /// The controls must already be constructed before this runs. Each drop-down list stores a
        /// code as its DataValue and shows spaced text, so "VerticalLeft" appears as "Vertical
        /// Left".
        /// </summary>
        private void InitializeComponentPart5()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton editorButton12 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton editorButton13 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton editorButton14 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem13 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem14 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem15 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem16 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem9 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem10 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem11 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem12 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem17 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem18 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem19 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem20 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem21 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem22 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem23 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem24 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem25 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem26 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem27 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem28 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem29 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem30 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem31 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem32 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem33 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem34 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem35 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem36 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem37 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem38 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem39 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem40 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem41 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem42 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem43 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem44 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem45 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem46 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem47 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem48 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem49 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem50 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem51 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem52 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem53 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem54 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem55 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem56 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem57 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem58 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem59 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem60 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem61 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem62 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem63 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem64 = new Infragistics.Win.ValueListItem();

            this.lblLabelPadding.Size = new System.Drawing.Size(123, 23);
            this.lblLabelPadding.TabIndex = 18;
            this.lblLabelPadding.Text = "Label Padding (mm)";

            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblPriority.Appearance = appearance1;
            this.lblPriority.Location = new System.Drawing.Point(29, 122);
            this.lblPriority.Name = "lblPriority";
            this.lblPriority.Size = new System.Drawing.Size(153, 23);
            this.lblPriority.TabIndex = 18;
            this.lblPriority.Text = "Label Priority";

            appearance13.TextHAlignAsString = "Left";
            appearance13.TextVAlignAsString = "Middle";
            this.lblMinDistfromBoardRear.Appearance = appearance13;
            this.lblMinDistfromBoardRear.Location = new System.Drawing.Point(29, 70);
            this.lblMinDistfromBoardRear.Name = "lblMinDistfromBoardRear";
            this.lblMinDistfromBoardRear.Size = new System.Drawing.Size(193, 23);
            this.lblMinDistfromBoardRear.TabIndex = 18;
            this.lblMinDistfromBoardRear.Text = "Min Distance from Board Rear (mm)";

            appearance14.TextHAlignAsString = "Left";
            appearance14.TextVAlignAsString = "Middle";
            this.lblMinDistfromBoardFront.Appearance = appearance14;
            this.lblMinDistfromBoardFront.Location = new System.Drawing.Point(29, 46);
            this.lblMinDistfromBoardFront.Name = "lblMinDistfromBoardFront";
            this.lblMinDistfromBoardFront.Size = new System.Drawing.Size(193, 23);
            this.lblMinDistfromBoardFront.TabIndex = 18;
            this.lblMinDistfromBoardFront.Text = "Min Distance from Board Front (mm)";

            appearance15.TextHAlignAsString = "Left";
            appearance15.TextVAlignAsString = "Middle";
            this.lblMaxlblLen.Appearance = appearance15;
            this.lblMaxlblLen.Location = new System.Drawing.Point(29, 23);
            this.lblMaxlblLen.Name = "lblMaxlblLen";
            this.lblMaxlblLen.Size = new System.Drawing.Size(183, 23);
            this.lblMaxlblLen.TabIndex = 18;
            this.lblMaxlblLen.Text = "Maximum Label Length";

            appearance17.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance17.TextHAlignAsString = "Left";
            appearance17.TextVAlignAsString = "Middle";
            this.ultraLabel32.Appearance = appearance17;
            this.ultraLabel32.Location = new System.Drawing.Point(13, 1);
            this.ultraLabel32.Name = "ultraLabel32";
            this.ultraLabel32.Size = new System.Drawing.Size(54, 23);
            this.ultraLabel32.TabIndex = 17;
            this.ultraLabel32.Text = "Settings ";

           
            appearance16.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance16.TextHAlignAsString = "Left";
            appearance16.TextVAlignAsString = "Middle";
            this.lblIntersectionLabels.Appearance = appearance16;
            this.lblIntersectionLabels.Location = new System.Drawing.Point(13, 474);
            this.lblIntersectionLabels.Name = "lblIntersectionLabels";
            this.lblIntersectionLabels.Size = new System.Drawing.Size(112, 23);
            this.lblIntersectionLabels.TabIndex = 17;
            this.lblIntersectionLabels.Text = "Intersection Labels";

            appearance18.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance18.TextHAlignAsString = "Left";
            appearance18.TextVAlignAsString = "Middle";
            this.ultraLabel33.Appearance = appearance18;
            this.ultraLabel33.Location = new System.Drawing.Point(13, 326);
            this.ultraLabel33.Name = "ultraLabel33";
            this.ultraLabel33.Size = new System.Drawing.Size(118, 23);
            this.ultraLabel33.TabIndex = 17;
            this.ultraLabel33.Text = "User Member Labels ";

            appearance20.BackColor = System.Drawing.Color.Gray;
            appearance20.BackColor2 = System.Drawing.Color.Silver;
            appearance20.TextHAlignAsString = "Center";
            appearance20.TextVAlignAsString = "Middle";
            this.ultraLabel21.Appearance = appearance20;
            this.ultraLabel21.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel21.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel21.Location = new System.Drawing.Point(13, 13);
            this.ultraLabel21.Margin = new System.Windows.Forms.Padding(2);
            this.ultraLabel21.Name = "ultraLabel21";
            this.ultraLabel21.Size = new System.Drawing.Size(643, 1);
            this.ultraLabel21.TabIndex = 4;
            this.ultraLabel21.Text = "ultraLabel27";

            appearance22.BackColor = System.Drawing.Color.Gray;
            appearance22.BackColor2 = System.Drawing.Color.Silver;
            appearance22.TextHAlignAsString = "Center";
            appearance22.TextVAlignAsString = "Middle";
            this.ultraLabel35.Appearance = appearance22;
            this.ultraLabel35.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel35.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel35.Location = new System.Drawing.Point(75, 486);
            this.ultraLabel35.Margin = new System.Windows.Forms.Padding(2);
            this.ultraLabel35.Name = "ultraLabel35";
            this.ultraLabel35.Size = new System.Drawing.Size(583, 1);
            this.ultraLabel35.TabIndex = 4;
            this.ultraLabel35.Text = "ultraLabel27";

            appearance23.BackColor = System.Drawing.Color.Gray;
            appearance23.BackColor2 = System.Drawing.Color.Silver;
            appearance23.TextHAlignAsString = "Center";
            appearance23.TextVAlignAsString = "Middle";
            this.ultraLabel22.Appearance = appearance23;
            this.ultraLabel22.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel22.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel22.Location = new System.Drawing.Point(75, 338);
            this.ultraLabel22.Margin = new System.Windows.Forms.Padding(2);
            this.ultraLabel22.Name = "ultraLabel22";
            this.ultraLabel22.Size = new System.Drawing.Size(583, 1);
            this.ultraLabel22.TabIndex = 4;
            this.ultraLabel22.Text = "ultraLabel27";

            appearance24.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance24.TextHAlignAsString = "Left";
            appearance24.TextVAlignAsString = "Middle";
            this.lblPlotMemberLabels.Appearance = appearance24;
            this.lblPlotMemberLabels.Location = new System.Drawing.Point(13, 176);
            this.lblPlotMemberLabels.Name = "lblPlotMemberLabels";
            this.lblPlotMemberLabels.Size = new System.Drawing.Size(112, 23);
            this.lblPlotMemberLabels.TabIndex = 17;
            this.lblPlotMemberLabels.Text = "Plot Member Labels";

            appearance25.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.txtCollisonStepsIntersectionLabels.Appearance = appearance25;
            editorButton12.Control = this.cntrlCollisionStepsIntersectionLabel;
            editorButton12.Text = "...";
            this.txtCollisonStepsIntersectionLabels.ButtonsRight.Add(editorButton12);
            this.txtCollisonStepsIntersectionLabels.Location = new System.Drawing.Point(133, 523);
            this.txtCollisonStepsIntersectionLabels.Margin = new System.Windows.Forms.Padding(5);
            this.txtCollisonStepsIntersectionLabels.Name = "txtCollisonStepsIntersectionLabels";
            this.txtCollisonStepsIntersectionLabels.ReadOnly = true;
            this.txtCollisonStepsIntersectionLabels.Size = new System.Drawing.Size(345, 21);
            this.txtCollisonStepsIntersectionLabels.TabIndex = 16;

            appearance26.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.txtCollisionStepsUser.Appearance = appearance26;
            editorButton13.Control = this.cntrlCollisionStepsUserLabel;
            editorButton13.Text = "...";
            this.txtCollisionStepsUser.ButtonsRight.Add(editorButton13);
            this.txtCollisionStepsUser.Location = new System.Drawing.Point(133, 375);
            this.txtCollisionStepsUser.Margin = new System.Windows.Forms.Padding(5);
            this.txtCollisionStepsUser.Name = "txtCollisionStepsUser";
            this.txtCollisionStepsUser.ReadOnly = true;
            this.txtCollisionStepsUser.Size = new System.Drawing.Size(345, 21);
            this.txtCollisionStepsUser.TabIndex = 16;

            appearance27.BackColor = System.Drawing.Color.Gray;
            appearance27.BackColor2 = System.Drawing.Color.Silver;
            appearance27.TextHAlignAsString = "Center";
            appearance27.TextVAlignAsString = "Middle";
            this.ultraLabel39.Appearance = appearance27;
            this.ultraLabel39.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel39.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel39.Location = new System.Drawing.Point(78, 187);
            this.ultraLabel39.Margin = new System.Windows.Forms.Padding(2);
            this.ultraLabel39.Name = "ultraLabel39";
            this.ultraLabel39.Size = new System.Drawing.Size(583, 1);
            this.ultraLabel39.TabIndex = 4;
            this.ultraLabel39.Text = "ultraLabel27";

            appearance28.TextHAlignAsString = "Left";
            appearance28.TextVAlignAsString = "Middle";
            this.lblCollisionStepsIntersection.Appearance = appearance28;
            this.lblCollisionStepsIntersection.Location = new System.Drawing.Point(29, 522);
            this.lblCollisionStepsIntersection.Margin = new System.Windows.Forms.Padding(5);
            this.lblCollisionStepsIntersection.Name = "lblCollisionStepsIntersection";
            this.lblCollisionStepsIntersection.Size = new System.Drawing.Size(100, 23);
            this.lblCollisionStepsIntersection.TabIndex = 15;
            this.lblCollisionStepsIntersection.Text = "Collision Steps";

            appearance29.TextHAlignAsString = "Left";
            appearance29.TextVAlignAsString = "Middle";
            this.ultraLabel40.Appearance = appearance29;
            this.ultraLabel40.Location = new System.Drawing.Point(29, 374);
            this.ultraLabel40.Margin = new System.Windows.Forms.Padding(5);
            this.ultraLabel40.Name = "ultraLabel40";
            this.ultraLabel40.Size = new System.Drawing.Size(100, 23);
            this.ultraLabel40.TabIndex = 15;
            this.ultraLabel40.Text = "Collision Steps";

            appearance30.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.txtCollisionStepsLabel.Appearance = appearance30;
            editorButton14.Control = this.cntrlCollisionStepsPlotLabel;
            editorButton14.Text = "...";
            this.txtCollisionStepsLabel.ButtonsRight.Add(editorButton14);
            this.txtCollisionStepsLabel.Location = new System.Drawing.Point(133, 225);
            this.txtCollisionStepsLabel.Margin = new System.Windows.Forms.Padding(5);
            this.txtCollisionStepsLabel.Name = "txtCollisionStepsLabel";
            this.txtCollisionStepsLabel.ReadOnly = true;
            this.txtCollisionStepsLabel.Size = new System.Drawing.Size(345, 21);
            this.txtCollisionStepsLabel.TabIndex = 16;
            
            appearance31.TextHAlignAsString = "Left";
            appearance31.TextVAlignAsString = "Middle";
            this.ultraLabel41.Appearance = appearance31;
            this.ultraLabel41.Location = new System.Drawing.Point(29, 590);
            this.ultraLabel41.Name = "ultraLabel41";
            this.ultraLabel41.Size = new System.Drawing.Size(65, 23);
            this.ultraLabel41.TabIndex = 57;
            this.ultraLabel41.Text = "Font Size";

            appearance32.TextHAlignAsString = "Left";
            appearance32.TextVAlignAsString = "Middle";
            this.ultraLabel42.Appearance = appearance32;
            this.ultraLabel42.Location = new System.Drawing.Point(29, 444);
            this.ultraLabel42.Name = "ultraLabel42";
            this.ultraLabel42.Size = new System.Drawing.Size(65, 23);
            this.ultraLabel42.TabIndex = 57;
            this.ultraLabel42.Text = "Font Size";

            appearance33.TextHAlignAsString = "Left";
            appearance33.TextVAlignAsString = "Middle";
            this.lbLabellCollisionSteps.Appearance = appearance33;
            this.lbLabellCollisionSteps.Location = new System.Drawing.Point(29, 225);
            this.lbLabellCollisionSteps.Margin = new System.Windows.Forms.Padding(5);
            this.lbLabellCollisionSteps.Name = "lbLabellCollisionSteps";
            this.lbLabellCollisionSteps.Size = new System.Drawing.Size(100, 23);
            this.lbLabellCollisionSteps.TabIndex = 15;
            this.lbLabellCollisionSteps.Text = "Collision Steps";

            appearance34.TextHAlignAsString = "Left";
            appearance34.TextVAlignAsString = "Middle";
            this.lblFontSize1Plot.Appearance = appearance34;
            this.lblFontSize1Plot.Location = new System.Drawing.Point(29, 297);
            this.lblFontSize1Plot.Name = "lblFontSize1Plot";
            this.lblFontSize1Plot.Size = new System.Drawing.Size(65, 23);
            this.lblFontSize1Plot.TabIndex = 57;
            this.lblFontSize1Plot.Text = "Font Size";

            this.chkPrintIntersectionlabels.Location = new System.Drawing.Point(29, 501);
            this.chkPrintIntersectionlabels.Name = "chkPrintIntersectionlabels";
            this.chkPrintIntersectionlabels.Size = new System.Drawing.Size(161, 20);
            this.chkPrintIntersectionlabels.TabIndex = 46;
            this.chkPrintIntersectionlabels.Text = "Print Intersection Labels";

            this.chkPrintRef1IntersectionLbls.Location = new System.Drawing.Point(29, 547);
            this.chkPrintRef1IntersectionLbls.Name = "chkPrintRef1IntersectionLbls";
            this.chkPrintRef1IntersectionLbls.Size = new System.Drawing.Size(147, 20);
            this.chkPrintRef1IntersectionLbls.TabIndex = 46;
            this.chkPrintRef1IntersectionLbls.Text = "Print to Reference Side 1";

            this.chkPrintRef1UserMember.Location = new System.Drawing.Point(29, 401);
            this.chkPrintRef1UserMember.Name = "chkPrintRef1UserMember";
            this.chkPrintRef1UserMember.Size = new System.Drawing.Size(147, 20);
            this.chkPrintRef1UserMember.TabIndex = 46;
            this.chkPrintRef1UserMember.Text = "Print to Reference Side 1";

            this.chkPrintRef2IntersectionLbls.Location = new System.Drawing.Point(192, 547);
            this.chkPrintRef2IntersectionLbls.Name = "chkPrintRef2IntersectionLbls";
            this.chkPrintRef2IntersectionLbls.Size = new System.Drawing.Size(159, 20);
            this.chkPrintRef2IntersectionLbls.TabIndex = 47;
            this.chkPrintRef2IntersectionLbls.Text = "Print to Reference Side 2";

            this.chkPrintRef2UserMember.Location = new System.Drawing.Point(192, 401);
            this.chkPrintRef2UserMember.Name = "chkPrintRef2UserMember";
            this.chkPrintRef2UserMember.Size = new System.Drawing.Size(159, 20);
            this.chkPrintRef2UserMember.TabIndex = 47;
            this.chkPrintRef2UserMember.Text = "Print to Reference Side 2";

            
            this.ckbxPrint1Plot.Location = new System.Drawing.Point(29, 252);
            this.ckbxPrint1Plot.Name = "ckbxPrint1Plot";
            this.ckbxPrint1Plot.Size = new System.Drawing.Size(147, 20);
            this.ckbxPrint1Plot.TabIndex = 46;
            this.ckbxPrint1Plot.Text = "Print to Reference Side 1";

            this.chkPrintRef3IntersectionLbls.Location = new System.Drawing.Point(358, 547);
            this.chkPrintRef3IntersectionLbls.Name = "chkPrintRef3IntersectionLbls";
            this.chkPrintRef3IntersectionLbls.Size = new System.Drawing.Size(150, 20);
            this.chkPrintRef3IntersectionLbls.TabIndex = 44;
            this.chkPrintRef3IntersectionLbls.Text = "Print to Reference Side 3";

            this.chkPrintRef3UserMember.Location = new System.Drawing.Point(358, 401);
            this.chkPrintRef3UserMember.Name = "chkPrintRef3UserMember";
            this.chkPrintRef3UserMember.Size = new System.Drawing.Size(150, 20);
            this.chkPrintRef3UserMember.TabIndex = 44;
            this.chkPrintRef3UserMember.Text = "Print to Reference Side 3";
            
            this.ckbxPrint2Plot.Location = new System.Drawing.Point(192, 252);
            this.ckbxPrint2Plot.Name = "ckbxPrint2Plot";
            this.ckbxPrint2Plot.Size = new System.Drawing.Size(160, 20);
            this.ckbxPrint2Plot.TabIndex = 47;
            this.ckbxPrint2Plot.Text = "Print to Reference Side 2";

            this.chkPrintRef4IntersectionLbls.Location = new System.Drawing.Point(522, 547);
            this.chkPrintRef4IntersectionLbls.Name = "chkPrintRef4IntersectionLbls";
            this.chkPrintRef4IntersectionLbls.Size = new System.Drawing.Size(152, 20);
            this.chkPrintRef4IntersectionLbls.TabIndex = 45;
            this.chkPrintRef4IntersectionLbls.Text = "Print to Reference Side 4";

            this.chkPrintRef4UserMember.Location = new System.Drawing.Point(522, 401);
            this.chkPrintRef4UserMember.Name = "chkPrintRef4UserMember";
            this.chkPrintRef4UserMember.Size = new System.Drawing.Size(152, 20);
            this.chkPrintRef4UserMember.TabIndex = 45;
            this.chkPrintRef4UserMember.Text = "Print to Reference Side 4";

           
            this.ckbxPrint3Plot.Location = new System.Drawing.Point(358, 252);
            this.ckbxPrint3Plot.Name = "ckbxPrint3Plot";
            this.ckbxPrint3Plot.Size = new System.Drawing.Size(155, 20);
            this.ckbxPrint3Plot.TabIndex = 44;
            this.ckbxPrint3Plot.Text = "Print to Reference Side 3";

            appearance37.TextHAlignAsString = "Left";
            appearance37.TextVAlignAsString = "Middle";
            this.ultraLabel52.Appearance = appearance37;
            this.ultraLabel52.Location = new System.Drawing.Point(29, 569);
            this.ultraLabel52.Name = "ultraLabel52";
            this.ultraLabel52.Size = new System.Drawing.Size(77, 23);
            this.ultraLabel52.TabIndex = 49;
            this.ultraLabel52.Text = "Text Direction";

            appearance38.TextHAlignAsString = "Left";
            appearance38.TextVAlignAsString = "Middle";
            this.ultraLabel53.Appearance = appearance38;
            this.ultraLabel53.Location = new System.Drawing.Point(29, 418);
            this.ultraLabel53.Name = "ultraLabel53";
            this.ultraLabel53.Size = new System.Drawing.Size(77, 23);
            this.ultraLabel53.TabIndex = 49;
            this.ultraLabel53.Text = "Text Direction";

          
            this.ckbxPrint4Plot.Location = new System.Drawing.Point(522, 252);
            this.ckbxPrint4Plot.Name = "ckbxPrint4Plot";
            this.ckbxPrint4Plot.Size = new System.Drawing.Size(154, 20);
            this.ckbxPrint4Plot.TabIndex = 45;
            this.ckbxPrint4Plot.Text = "Print to Reference Side 4";

           
            this.CbtxtDirectionRef1IntersectionLbls.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem13.DataValue = "Normal";
            valueListItem13.DisplayText = "Normal";
            valueListItem14.DataValue = "VerticalLeft";
            valueListItem14.DisplayText = "Vertical Left";
            valueListItem15.DataValue = "VerticalRight";
            valueListItem15.DisplayText = "Vertical Right";
            valueListItem16.DataValue = "UpsideDown";
            valueListItem16.DisplayText = "Upside Down";
            this.CbtxtDirectionRef1IntersectionLbls.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem13,
            valueListItem14,
            valueListItem15,
            valueListItem16});
            this.CbtxtDirectionRef1IntersectionLbls.Location = new System.Drawing.Point(107, 569);
            this.CbtxtDirectionRef1IntersectionLbls.Margin = new System.Windows.Forms.Padding(5);
            this.CbtxtDirectionRef1IntersectionLbls.Name = "CbtxtDirectionRef1IntersectionLbls";
            this.CbtxtDirectionRef1IntersectionLbls.Size = new System.Drawing.Size(82, 21);
            this.CbtxtDirectionRef1IntersectionLbls.TabIndex = 50;

            this.CbtxtDirectionRef1User.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem9.DataValue = "Normal";
            valueListItem9.DisplayText = "Normal";
            valueListItem10.DataValue = "VerticalLeft";
            valueListItem10.DisplayText = "Vertical Left";
            valueListItem11.DataValue = "VerticalRight";
            valueListItem11.DisplayText = "Vertical Right";
            valueListItem12.DataValue = "UpsideDown";
            valueListItem12.DisplayText = "Upside Down";
            this.CbtxtDirectionRef1User.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem9,
            valueListItem10,
            valueListItem11,
            valueListItem12});
            this.CbtxtDirectionRef1User.Location = new System.Drawing.Point(107, 423);
            this.CbtxtDirectionRef1User.Margin = new System.Windows.Forms.Padding(5);
            this.CbtxtDirectionRef1User.Name = "CbtxtDirectionRef1User";
            this.CbtxtDirectionRef1User.Size = new System.Drawing.Size(82, 21);
            this.CbtxtDirectionRef1User.TabIndex = 50;

            appearance39.TextHAlignAsString = "Left";
            appearance39.TextVAlignAsString = "Middle";
            this.lblTextDirection1Plot.Appearance = appearance39;
            this.lblTextDirection1Plot.Location = new System.Drawing.Point(29, 275);
            this.lblTextDirection1Plot.Name = "lblTextDirection1Plot";
            this.lblTextDirection1Plot.Size = new System.Drawing.Size(77, 23);
            this.lblTextDirection1Plot.TabIndex = 49;
            this.lblTextDirection1Plot.Text = "Text Direction";
           
            this.CbtxtDirectionRef2IntersectionLbls.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "Normal";
            valueListItem1.DisplayText = "Normal";
            valueListItem2.DataValue = "VerticalLeft";
            valueListItem2.DisplayText = "Vertical Left";
            valueListItem3.DataValue = "VerticalRight";
            valueListItem3.DisplayText = "Vertical Right";
            valueListItem4.DataValue = "UpsideDown";
            valueListItem4.DisplayText = "Upside Down";
            this.CbtxtDirectionRef2IntersectionLbls.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3,
            valueListItem4});
            this.CbtxtDirectionRef2IntersectionLbls.Location = new System.Drawing.Point(270, 568);
            this.CbtxtDirectionRef2IntersectionLbls.Margin = new System.Windows.Forms.Padding(5);
            this.CbtxtDirectionRef2IntersectionLbls.Name = "CbtxtDirectionRef2IntersectionLbls";
            this.CbtxtDirectionRef2IntersectionLbls.Size = new System.Drawing.Size(82, 21);
            this.CbtxtDirectionRef2IntersectionLbls.TabIndex = 52;

            this.cbTxtDirectionRef2User.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem17.DataValue = "Normal";
            valueListItem17.DisplayText = "Normal";
            valueListItem18.DataValue = "VerticalLeft";
            valueListItem18.DisplayText = "Vertical Left";
            valueListItem19.DataValue = "VerticalRight";
            valueListItem19.DisplayText = "Vertical Right";
            valueListItem20.DataValue = "UpsideDown";
            valueListItem20.DisplayText = "Upside Down";
            this.cbTxtDirectionRef2User.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem17,
            valueListItem18,
            valueListItem19,
            valueListItem20});
            this.cbTxtDirectionRef2User.Location = new System.Drawing.Point(270, 422);
            this.cbTxtDirectionRef2User.Margin = new System.Windows.Forms.Padding(5);
            this.cbTxtDirectionRef2User.Name = "cbTxtDirectionRef2User";
            this.cbTxtDirectionRef2User.Size = new System.Drawing.Size(82, 21);
            this.cbTxtDirectionRef2User.TabIndex = 52;
           
            this.cbTextDirection1Plot.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem21.DataValue = "Normal";
            valueListItem21.DisplayText = "Normal";
            valueListItem22.DataValue = "VerticalLeft";
            valueListItem22.DisplayText = "Vertical Left";
            valueListItem23.DataValue = "VerticalRight";
            valueListItem23.DisplayText = "Vertical Right";
            valueListItem24.DataValue = "UpsideDown";
            valueListItem24.DisplayText = "Upside Down";
            this.cbTextDirection1Plot.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem21,
            valueListItem22,
            valueListItem23,
            valueListItem24});
            this.cbTextDirection1Plot.Location = new System.Drawing.Point(107, 275);
            this.cbTextDirection1Plot.Margin = new System.Windows.Forms.Padding(5);
            this.cbTextDirection1Plot.Name = "cbTextDirection1Plot";
            this.cbTextDirection1Plot.Size = new System.Drawing.Size(82, 21);
            this.cbTextDirection1Plot.TabIndex = 50;

            appearance47.TextHAlignAsString = "Left";
            appearance47.TextVAlignAsString = "Middle";
            this.ultraLabel54.Appearance = appearance47;
            this.ultraLabel54.Location = new System.Drawing.Point(358, 568);
            this.ultraLabel54.Name = "ultraLabel54";
            this.ultraLabel54.Size = new System.Drawing.Size(79, 23);
            this.ultraLabel54.TabIndex = 53;
            this.ultraLabel54.Text = "Text Direction";

            appearance54.TextHAlignAsString = "Left";
            appearance54.TextVAlignAsString = "Middle";
            this.ultraLabel64.Appearance = appearance54;
            this.ultraLabel64.Location = new System.Drawing.Point(358, 422);
            this.ultraLabel64.Name = "ultraLabel64";
            this.ultraLabel64.Size = new System.Drawing.Size(79, 23);
            this.ultraLabel64.TabIndex = 53;
            this.ultraLabel64.Text = "Text Direction";
            
            this.cbTextDirection2Plot.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem25.DataValue = "Normal";
            valueListItem25.DisplayText = "Normal";
            valueListItem26.DataValue = "VerticalLeft";
            valueListItem26.DisplayText = "Vertical Left";
            valueListItem27.DataValue = "VerticalRight";
            valueListItem27.DisplayText = "Vertical Right";
            valueListItem28.DataValue = "UpsideDown";
            valueListItem28.DisplayText = "Upside Down";
            this.cbTextDirection2Plot.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem25,
            valueListItem26,
            valueListItem27,
            valueListItem28});
            this.cbTextDirection2Plot.Location = new System.Drawing.Point(270, 274);
            this.cbTextDirection2Plot.Margin = new System.Windows.Forms.Padding(5);
            this.cbTextDirection2Plot.Name = "cbTextDirection2Plot";
            this.cbTextDirection2Plot.Size = new System.Drawing.Size(82, 21);
            this.cbTextDirection2Plot.TabIndex = 52;

            this.CbtxtDirectionRef3IntersectionLbls.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem29.DataValue = "Normal";
            valueListItem29.DisplayText = "Normal";
            valueListItem30.DataValue = "VerticalLeft";
            valueListItem30.DisplayText = "Vertical Left";
            valueListItem31.DataValue = "VerticalRight";
            valueListItem31.DisplayText = "Vertical Right";
            valueListItem32.DataValue = "UpsideDown";
            valueListItem32.DisplayText = "Upside Down";
            this.CbtxtDirectionRef3IntersectionLbls.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem29,
            valueListItem30,
            valueListItem31,
            valueListItem32});
            this.CbtxtDirectionRef3IntersectionLbls.Location = new System.Drawing.Point(437, 569);
            this.CbtxtDirectionRef3IntersectionLbls.Margin = new System.Windows.Forms.Padding(5);
            this.CbtxtDirectionRef3IntersectionLbls.Name = "CbtxtDirectionRef3IntersectionLbls";
            this.CbtxtDirectionRef3IntersectionLbls.Size = new System.Drawing.Size(82, 21);
            this.CbtxtDirectionRef3IntersectionLbls.TabIndex = 54;
            
            this.cbtxtDirRef3User.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem33.DataValue = "Normal";
            valueListItem33.DisplayText = "Normal";
            valueListItem34.DataValue = "VerticalLeft";
            valueListItem34.DisplayText = "Vertical Left";
            valueListItem35.DataValue = "VerticalRight";
            valueListItem35.DisplayText = "Vertical Right";
            valueListItem36.DataValue = "UpsideDown";
            valueListItem36.DisplayText = "Upside Down";
            this.cbtxtDirRef3User.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem33,
            valueListItem34,
            valueListItem35,
            valueListItem36});
            this.cbtxtDirRef3User.Location = new System.Drawing.Point(437, 423);
            this.cbtxtDirRef3User.Margin = new System.Windows.Forms.Padding(5);
            this.cbtxtDirRef3User.Name = "cbtxtDirRef3User";
            this.cbtxtDirRef3User.Size = new System.Drawing.Size(82, 21);
            this.cbtxtDirRef3User.TabIndex = 54;
            
            appearance60.TextHAlignAsString = "Left";
            appearance60.TextVAlignAsString = "Middle";
            this.lblTextDirection3Plot.Appearance = appearance60;
            this.lblTextDirection3Plot.Location = new System.Drawing.Point(358, 274);
            this.lblTextDirection3Plot.Name = "lblTextDirection3Plot";
            this.lblTextDirection3Plot.Size = new System.Drawing.Size(79, 23);
            this.lblTextDirection3Plot.TabIndex = 53;
            this.lblTextDirection3Plot.Text = "Text Direction";

            appearance61.TextHAlignAsString = "Left";
            appearance61.TextVAlignAsString = "Middle";
            this.ultraLabel67.Appearance = appearance61;
            this.ultraLabel67.Location = new System.Drawing.Point(522, 567);
            this.ultraLabel67.Name = "ultraLabel67";
            this.ultraLabel67.Size = new System.Drawing.Size(78, 23);
            this.ultraLabel67.TabIndex = 55;
            this.ultraLabel67.Text = "Text Direction";

            appearance62.TextHAlignAsString = "Left";
            appearance62.TextVAlignAsString = "Middle";
            this.ultraLabel68.Appearance = appearance62;
            this.ultraLabel68.Location = new System.Drawing.Point(522, 421);
            this.ultraLabel68.Name = "ultraLabel68";
            this.ultraLabel68.Size = new System.Drawing.Size(78, 23);
            this.ultraLabel68.TabIndex = 55;
            this.ultraLabel68.Text = "Text Direction";

            this.cbTextDirection3Plot.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem37.DataValue = "Normal";
            valueListItem37.DisplayText = "Normal";
            valueListItem38.DataValue = "VerticalLeft";
            valueListItem38.DisplayText = "Vertical Left";
            valueListItem39.DataValue = "VerticalRight";
            valueListItem39.DisplayText = "Vertical Right";
            valueListItem40.DataValue = "UpsideDown";
            valueListItem40.DisplayText = "Upside Down";
            this.cbTextDirection3Plot.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem37,
            valueListItem38,
            valueListItem39,
            valueListItem40});
            this.cbTextDirection3Plot.Location = new System.Drawing.Point(437, 275);
            this.cbTextDirection3Plot.Margin = new System.Windows.Forms.Padding(5);
            this.cbTextDirection3Plot.Name = "cbTextDirection3Plot";
            this.cbTextDirection3Plot.Size = new System.Drawing.Size(82, 21);
            this.cbTextDirection3Plot.TabIndex = 54;

            this.CbtxtDirectionRef4IntersectionLbls.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem41.DataValue = "Normal";
            valueListItem41.DisplayText = "Normal";
            valueListItem42.DataValue = "VerticalLeft";
            valueListItem42.DisplayText = "Vertical Left";
            valueListItem43.DataValue = "VerticalRight";
            valueListItem43.DisplayText = "Vertical Right";
            valueListItem44.DataValue = "UpsideDown";
            valueListItem44.DisplayText = "Upside Down";
            this.CbtxtDirectionRef4IntersectionLbls.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem41,
            valueListItem42,
            valueListItem43,
            valueListItem44});
            this.CbtxtDirectionRef4IntersectionLbls.Location = new System.Drawing.Point(600, 570);
            this.CbtxtDirectionRef4IntersectionLbls.Margin = new System.Windows.Forms.Padding(5);
            this.CbtxtDirectionRef4IntersectionLbls.Name = "CbtxtDirectionRef4IntersectionLbls";
            this.CbtxtDirectionRef4IntersectionLbls.Size = new System.Drawing.Size(82, 21);
            this.CbtxtDirectionRef4IntersectionLbls.TabIndex = 56;

            this.cbtextDirectionRef4User.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem45.DataValue = "Normal";
            valueListItem45.DisplayText = "Normal";
            valueListItem46.DataValue = "VerticalLeft";
            valueListItem46.DisplayText = "Vertical Left";
            valueListItem47.DataValue = "VerticalRight";
            valueListItem47.DisplayText = "Vertical Right";
            valueListItem48.DataValue = "UpsideDown";
            valueListItem48.DisplayText = "Upside Down";
            this.cbtextDirectionRef4User.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem45,
            valueListItem46,
            valueListItem47,
            valueListItem48});
            this.cbtextDirectionRef4User.Location = new System.Drawing.Point(600, 424);
            this.cbtextDirectionRef4User.Margin = new System.Windows.Forms.Padding(5);
            this.cbtextDirectionRef4User.Name = "cbtextDirectionRef4User";
            this.cbtextDirectionRef4User.Size = new System.Drawing.Size(82, 21);
            this.cbtextDirectionRef4User.TabIndex = 56;

            appearance66.TextHAlignAsString = "Left";
            appearance66.TextVAlignAsString = "Middle";
            this.lblTextDirection4Plot.Appearance = appearance66;
            this.lblTextDirection4Plot.Location = new System.Drawing.Point(522, 273);
            this.lblTextDirection4Plot.Name = "lblTextDirection4Plot";
            this.lblTextDirection4Plot.Size = new System.Drawing.Size(78, 23);
            this.lblTextDirection4Plot.TabIndex = 55;
            this.lblTextDirection4Plot.Text = "Text Direction";

            this.cbFontSizeRef1IntersectionLbls.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem49.DataValue = "Large";
            valueListItem49.DisplayText = "Large";
            valueListItem50.DataValue = "Small";
            valueListItem50.DisplayText = "Small";
            valueListItem51.DataValue = "ExtraLarge";
            valueListItem51.DisplayText = "Extra Large";
            valueListItem52.DataValue = "Alpine";
            valueListItem52.DisplayText = "Alpine";
            this.cbFontSizeRef1IntersectionLbls.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem49,
            valueListItem50,
            valueListItem51,
            valueListItem52});
            this.cbFontSizeRef1IntersectionLbls.Location = new System.Drawing.Point(107, 592);
            this.cbFontSizeRef1IntersectionLbls.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSizeRef1IntersectionLbls.Name = "cbFontSizeRef1IntersectionLbls";
            this.cbFontSizeRef1IntersectionLbls.Size = new System.Drawing.Size(82, 21);
            this.cbFontSizeRef1IntersectionLbls.TabIndex = 58;
            
            this.cbFontSizeRef1UserMember.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem53.DataValue = "Large";
            valueListItem53.DisplayText = "Large";
            valueListItem54.DataValue = "Small";
            valueListItem54.DisplayText = "Small";
            valueListItem55.DataValue = "ExtraLarge";
            valueListItem55.DisplayText = "Extra Large";
            valueListItem56.DataValue = "Alpine";
            valueListItem56.DisplayText = "Alpine";
            this.cbFontSizeRef1UserMember.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem53,
            valueListItem54,
            valueListItem55,
            valueListItem56});
            this.cbFontSizeRef1UserMember.Location = new System.Drawing.Point(107, 446);
            this.cbFontSizeRef1UserMember.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSizeRef1UserMember.Name = "cbFontSizeRef1UserMember";
            this.cbFontSizeRef1UserMember.Size = new System.Drawing.Size(82, 21);
            this.cbFontSizeRef1UserMember.TabIndex = 58;

            this.cbTextDirection4Plot.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem57.DataValue = "Normal";
            valueListItem57.DisplayText = "Normal";
            valueListItem58.DataValue = "VerticalLeft";
            valueListItem58.DisplayText = "Vertical Left";
            valueListItem59.DataValue = "VerticalRight";
            valueListItem59.DisplayText = "Vertical Right";
            valueListItem60.DataValue = "UpsideDown";
            valueListItem60.DisplayText = "Upside Down";
            this.cbTextDirection4Plot.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem57,
            valueListItem58,
            valueListItem59,
            valueListItem60});
            this.cbTextDirection4Plot.Location = new System.Drawing.Point(600, 276);
            this.cbTextDirection4Plot.Margin = new System.Windows.Forms.Padding(5);
            this.cbTextDirection4Plot.Name = "cbTextDirection4Plot";
            this.cbTextDirection4Plot.Size = new System.Drawing.Size(82, 21);
            this.cbTextDirection4Plot.TabIndex = 56;
           
            appearance70.TextHAlignAsString = "Left";
            appearance70.TextVAlignAsString = "Middle";
            this.ultraLabel69.Appearance = appearance70;
            this.ultraLabel69.Location = new System.Drawing.Point(192, 590);
            this.ultraLabel69.Name = "ultraLabel69";
            this.ultraLabel69.Size = new System.Drawing.Size(72, 23);
            this.ultraLabel69.TabIndex = 59;
            this.ultraLabel69.Text = "Font Size";

            appearance73.TextHAlignAsString = "Left";
            appearance73.TextVAlignAsString = "Middle";
            this.ultraLabel72.Appearance = appearance73;
            this.ultraLabel72.Location = new System.Drawing.Point(192, 444);
            this.ultraLabel72.Name = "ultraLabel72";
            this.ultraLabel72.Size = new System.Drawing.Size(72, 23);
            this.ultraLabel72.TabIndex = 59;
            this.ultraLabel72.Text = "Font Size";

            this.cbFontSizeRef2IntersectionLbls.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem61.DataValue = "Large";
            valueListItem61.DisplayText = "Large";
            valueListItem62.DataValue = "Small";
            valueListItem62.DisplayText = "Small";
            valueListItem63.DataValue = "ExtraLarge";
            valueListItem63.DisplayText = "Extra Large";
            valueListItem64.DataValue = "Alpine";
            valueListItem64.DisplayText = "Alpine";
            this.cbFontSizeRef2IntersectionLbls.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem61,
            valueListItem62,
            valueListItem63,
            valueListItem64});
            this.cbFontSizeRef2IntersectionLbls.Location = new System.Drawing.Point(270, 591);
            this.cbFontSizeRef2IntersectionLbls.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSizeRef2IntersectionLbls.Name = "cbFontSizeRef2IntersectionLbls";
           
        }
    }
}
