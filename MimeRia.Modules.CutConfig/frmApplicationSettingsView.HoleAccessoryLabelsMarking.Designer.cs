#pragma warning disable 1591      

namespace MimeRia.Modules.CutConfig
{
    public partial class frmApplicationSettingsView : System.Windows.Forms.Form, IApplicationSettingsView
    {
        
        private void InitializeComponentPart7()
        {
            Infragistics.Win.ValueListItem valueListItem13 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem14 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem15 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem16 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem17 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem18 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem19 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem20 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem21 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem22 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem23 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem24 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem25 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem26 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem27 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem28 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem29 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem30 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem31 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem32 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem33 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem34 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem35 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem36 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem37 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem38 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem39 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem40 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem41 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem42 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem43 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem44 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton dropDownEditorButton3 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton dropDownEditorButton4 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem45 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem46 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem47 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem48 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem49 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem50 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem51 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem52 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem53 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem54 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem55 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem56 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance71 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem57 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem58 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem59 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem60 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance72 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem61 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem62 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem63 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem64 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem65 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem66 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem67 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem68 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance74 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem69 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem70 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem71 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem72 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem73 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem74 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem75 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem76 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinEditors.DropDownEditorButton dropDownEditorButton5 = new Infragistics.Win.UltraWinEditors.DropDownEditorButton();
            Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance82 = new Infragistics.Win.Appearance();
            // 
            // cbFont4Hole
            // 
            valueListItem13.DataValue = "Large";
            valueListItem13.DisplayText = "Large";
            valueListItem14.DataValue = "Small";
            valueListItem14.DisplayText = "Small";
            valueListItem15.DataValue = "ExtraLarge";
            valueListItem15.DisplayText = "Extra Large";
            valueListItem16.DataValue = "Alpine";
            valueListItem16.DisplayText = "Alpine";
            this.cbFont4Hole.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem13,
            valueListItem14,
            valueListItem15,
            valueListItem16});
            this.cbFont4Hole.Location = new System.Drawing.Point(597, 349);
            this.cbFont4Hole.Margin = new System.Windows.Forms.Padding(5);
            this.cbFont4Hole.Name = "cbFont4Hole";
            this.cbFont4Hole.Size = new System.Drawing.Size(81, 21);
            this.cbFont4Hole.TabIndex = 96;
            // 
            // lblFont4Hole
            // 
            appearance54.TextHAlignAsString = "Left";
            appearance54.TextVAlignAsString = "Middle";
            this.lblFont4Hole.Appearance = appearance54;
            this.lblFont4Hole.Location = new System.Drawing.Point(520, 347);
            this.lblFont4Hole.Name = "lblFont4Hole";
            this.lblFont4Hole.Size = new System.Drawing.Size(65, 23);
            this.lblFont4Hole.TabIndex = 95;
            this.lblFont4Hole.Text = "Font Size";
            // 
            // cbFont3Hole
            // 
            this.cbFont3Hole.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem17.DataValue = "Large";
            valueListItem17.DisplayText = "Large";
            valueListItem18.DataValue = "Small";
            valueListItem18.DisplayText = "Small";
            valueListItem19.DataValue = "ExtraLarge";
            valueListItem19.DisplayText = "Extra Large";
            valueListItem20.DataValue = "Alpine";
            valueListItem20.DisplayText = "Alpine";
            this.cbFont3Hole.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem17,
            valueListItem18,
            valueListItem19,
            valueListItem20});
            this.cbFont3Hole.Location = new System.Drawing.Point(434, 348);
            this.cbFont3Hole.Margin = new System.Windows.Forms.Padding(5);
            this.cbFont3Hole.Name = "cbFont3Hole";
            this.cbFont3Hole.Size = new System.Drawing.Size(81, 21);
            this.cbFont3Hole.TabIndex = 94;
            // 
            // lblFont3Hole
            // 
            appearance55.TextHAlignAsString = "Left";
            appearance55.TextVAlignAsString = "Middle";
            this.lblFont3Hole.Appearance = appearance55;
            this.lblFont3Hole.Location = new System.Drawing.Point(359, 347);
            this.lblFont3Hole.Name = "lblFont3Hole";
            this.lblFont3Hole.Size = new System.Drawing.Size(65, 23);
            this.lblFont3Hole.TabIndex = 93;
            this.lblFont3Hole.Text = "Font Size";
            // 
            // cbFont2Hole
            // 
            this.cbFont2Hole.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem21.DataValue = "Large";
            valueListItem21.DisplayText = "Large";
            valueListItem22.DataValue = "Small";
            valueListItem22.DisplayText = "Small";
            valueListItem23.DataValue = "ExtraLarge";
            valueListItem23.DisplayText = "Extra Large";
            valueListItem24.DataValue = "Alpine";
            valueListItem24.DisplayText = "Alpine";
            this.cbFont2Hole.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem21,
            valueListItem22,
            valueListItem23,
            valueListItem24});
            this.cbFont2Hole.Location = new System.Drawing.Point(270, 347);
            this.cbFont2Hole.Margin = new System.Windows.Forms.Padding(5);
            this.cbFont2Hole.Name = "cbFont2Hole";
            this.cbFont2Hole.Size = new System.Drawing.Size(81, 21);
            this.cbFont2Hole.TabIndex = 92;
            // 
            // lblFont2Hole
            // 
            appearance56.TextHAlignAsString = "Left";
            appearance56.TextVAlignAsString = "Middle";
            this.lblFont2Hole.Appearance = appearance56;
            this.lblFont2Hole.Location = new System.Drawing.Point(192, 346);
            this.lblFont2Hole.Name = "lblFont2Hole";
            this.lblFont2Hole.Size = new System.Drawing.Size(65, 23);
            this.lblFont2Hole.TabIndex = 91;
            this.lblFont2Hole.Text = "Font Size";
            // 
            // cbFont1Hole
            // 
            this.cbFont1Hole.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem25.DataValue = "Large";
            valueListItem25.DisplayText = "Large";
            valueListItem26.DataValue = "Small";
            valueListItem26.DisplayText = "Small";
            valueListItem27.DataValue = "ExtraLarge";
            valueListItem27.DisplayText = "Extra Large";
            valueListItem28.DataValue = "Alpine";
            valueListItem28.DisplayText = "Alpine";
            this.cbFont1Hole.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem25,
            valueListItem26,
            valueListItem27,
            valueListItem28});
            this.cbFont1Hole.Location = new System.Drawing.Point(105, 348);
            this.cbFont1Hole.Margin = new System.Windows.Forms.Padding(5);
            this.cbFont1Hole.Name = "cbFont1Hole";
            this.cbFont1Hole.Size = new System.Drawing.Size(81, 21);
            this.cbFont1Hole.TabIndex = 90;
            // 
            // lblFont1Hole
            // 
            appearance57.TextHAlignAsString = "Left";
            appearance57.TextVAlignAsString = "Middle";
            this.lblFont1Hole.Appearance = appearance57;
            this.lblFont1Hole.Location = new System.Drawing.Point(30, 345);
            this.lblFont1Hole.Name = "lblFont1Hole";
            this.lblFont1Hole.Size = new System.Drawing.Size(65, 23);
            this.lblFont1Hole.TabIndex = 89;
            this.lblFont1Hole.Text = "Font Size";
            // 
            // cbText4Hole
            // 
            this.cbText4Hole.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem29.DataValue = "Normal";
            valueListItem29.DisplayText = "Normal";
            valueListItem30.DataValue = "VerticalLeft";
            valueListItem30.DisplayText = "Vertical Left";
            valueListItem31.DataValue = "VerticalRight";
            valueListItem31.DisplayText = "Vertical Right";
            valueListItem32.DataValue = "UpsideDown";
            valueListItem32.DisplayText = "Upside Down";
            this.cbText4Hole.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem29,
            valueListItem30,
            valueListItem31,
            valueListItem32});
            this.cbText4Hole.Location = new System.Drawing.Point(597, 318);
            this.cbText4Hole.Margin = new System.Windows.Forms.Padding(5);
            this.cbText4Hole.Name = "cbText4Hole";
            this.cbText4Hole.Size = new System.Drawing.Size(81, 21);
            this.cbText4Hole.TabIndex = 88;
            // 
            // lblText4Hole
            // 
            appearance58.TextHAlignAsString = "Left";
            appearance58.TextVAlignAsString = "Middle";
            this.lblText4Hole.Appearance = appearance58;
            this.lblText4Hole.Location = new System.Drawing.Point(520, 316);
            this.lblText4Hole.Name = "lblText4Hole";
            this.lblText4Hole.Size = new System.Drawing.Size(78, 23);
            this.lblText4Hole.TabIndex = 87;
            this.lblText4Hole.Text = "Text Direction";
            // 
            // cbText3Hole
            // 
            this.cbText3Hole.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem33.DataValue = "Normal";
            valueListItem33.DisplayText = "Normal";
            valueListItem34.DataValue = "VerticalLeft";
            valueListItem34.DisplayText = "Vertical Left";
            valueListItem35.DataValue = "VerticalRight";
            valueListItem35.DisplayText = "Vertical Right";
            valueListItem36.DataValue = "UpsideDown";
            valueListItem36.DisplayText = "Upside Down";
            this.cbText3Hole.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem33,
            valueListItem34,
            valueListItem35,
            valueListItem36});
            this.cbText3Hole.Location = new System.Drawing.Point(434, 317);
            this.cbText3Hole.Margin = new System.Windows.Forms.Padding(5);
            this.cbText3Hole.Name = "cbText3Hole";
            this.cbText3Hole.Size = new System.Drawing.Size(81, 21);
            this.cbText3Hole.TabIndex = 86;
            // 
            // lblText3Hole
            // 
            appearance59.TextHAlignAsString = "Left";
            appearance59.TextVAlignAsString = "Middle";
            this.lblText3Hole.Appearance = appearance59;
            this.lblText3Hole.Location = new System.Drawing.Point(359, 316);
            this.lblText3Hole.Name = "lblText3Hole";
            this.lblText3Hole.Size = new System.Drawing.Size(79, 23);
            this.lblText3Hole.TabIndex = 85;
            this.lblText3Hole.Text = "Text Direction";
            // 
            // cbText2Hole
            // 
            this.cbText2Hole.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem37.DataValue = "Normal";
            valueListItem37.DisplayText = "Normal";
            valueListItem38.DataValue = "VerticalLeft";
            valueListItem38.DisplayText = "Vertical Left";
            valueListItem39.DataValue = "VerticalRight";
            valueListItem39.DisplayText = "Vertical Right";
            valueListItem40.DataValue = "UpsideDown";
            valueListItem40.DisplayText = "Upside Down";
            this.cbText2Hole.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem37,
            valueListItem38,
            valueListItem39,
            valueListItem40});
            this.cbText2Hole.Location = new System.Drawing.Point(270, 316);
            this.cbText2Hole.Margin = new System.Windows.Forms.Padding(5);
            this.cbText2Hole.Name = "cbText2Hole";
            this.cbText2Hole.Size = new System.Drawing.Size(81, 21);
            this.cbText2Hole.TabIndex = 84;
            // 
            // lblText2Hole
            // 
            appearance60.TextHAlignAsString = "Left";
            appearance60.TextVAlignAsString = "Middle";
            this.lblText2Hole.Appearance = appearance60;
            this.lblText2Hole.Location = new System.Drawing.Point(192, 315);
            this.lblText2Hole.Name = "lblText2Hole";
            this.lblText2Hole.Size = new System.Drawing.Size(77, 23);
            this.lblText2Hole.TabIndex = 83;
            this.lblText2Hole.Text = "Text Direction";
            // 
            // cbText1Hole
            // 
            this.cbText1Hole.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem41.DataValue = "Normal";
            valueListItem41.DisplayText = "Normal";
            valueListItem42.DataValue = "VerticalLeft";
            valueListItem42.DisplayText = "Vertical Left";
            valueListItem43.DataValue = "VerticalRight";
            valueListItem43.DisplayText = "Vertical Right";
            valueListItem44.DataValue = "UpsideDown";
            valueListItem44.DisplayText = "Upside Down";
            this.cbText1Hole.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem41,
            valueListItem42,
            valueListItem43,
            valueListItem44});
            this.cbText1Hole.Location = new System.Drawing.Point(105, 317);
            this.cbText1Hole.Margin = new System.Windows.Forms.Padding(5);
            this.cbText1Hole.Name = "cbText1Hole";
            this.cbText1Hole.Size = new System.Drawing.Size(81, 21);
            this.cbText1Hole.TabIndex = 82;
            // 
            // lblText1Hole
            // 
            appearance61.TextHAlignAsString = "Left";
            appearance61.TextVAlignAsString = "Middle";
            this.lblText1Hole.Appearance = appearance61;
            this.lblText1Hole.Location = new System.Drawing.Point(30, 314);
            this.lblText1Hole.Name = "lblText1Hole";
            this.lblText1Hole.Size = new System.Drawing.Size(77, 23);
            this.lblText1Hole.TabIndex = 81;
            this.lblText1Hole.Text = "Text Direction";
            // 
            // ckbxPrint4Hole
            // 
            this.ckbxPrint4Hole.Location = new System.Drawing.Point(520, 286);
            this.ckbxPrint4Hole.Name = "ckbxPrint4Hole";
            this.ckbxPrint4Hole.Size = new System.Drawing.Size(161, 20);
            this.ckbxPrint4Hole.TabIndex = 78;
            this.ckbxPrint4Hole.Text = "Print to Reference Side 4";
            // 
            // ckbxPrint3Hole
            // 
            this.ckbxPrint3Hole.Location = new System.Drawing.Point(359, 286);
            this.ckbxPrint3Hole.Name = "ckbxPrint3Hole";
            this.ckbxPrint3Hole.Size = new System.Drawing.Size(152, 20);
            this.ckbxPrint3Hole.TabIndex = 77;
            this.ckbxPrint3Hole.Text = "Print to Reference Side 3";
            // 
            // ckbxPrint2Hole
            // 
            this.ckbxPrint2Hole.Location = new System.Drawing.Point(192, 286);
            this.ckbxPrint2Hole.Name = "ckbxPrint2Hole";
            this.ckbxPrint2Hole.Size = new System.Drawing.Size(152, 20);
            this.ckbxPrint2Hole.TabIndex = 80;
            this.ckbxPrint2Hole.Text = "Print to Reference Side 2";
            // 
            // ckbxPrint1Hole
            // 
            this.ckbxPrint1Hole.Location = new System.Drawing.Point(30, 286);
            this.ckbxPrint1Hole.Name = "ckbxPrint1Hole";
            this.ckbxPrint1Hole.Size = new System.Drawing.Size(156, 20);
            this.ckbxPrint1Hole.TabIndex = 79;
            this.ckbxPrint1Hole.Text = "Print to Reference Side 1";
            // 
            // txtCollisionStepsEndofCart
            // 
            appearance62.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.txtCollisionStepsEndofCart.Appearance = appearance62;
            dropDownEditorButton3.Control = this.cntrlCollisionStepsEndofCarts;
            dropDownEditorButton3.Text = "...";
            this.txtCollisionStepsEndofCart.ButtonsRight.Add(dropDownEditorButton3);
            this.txtCollisionStepsEndofCart.Location = new System.Drawing.Point(135, 432);
            this.txtCollisionStepsEndofCart.Margin = new System.Windows.Forms.Padding(5);
            this.txtCollisionStepsEndofCart.Name = "txtCollisionStepsEndofCart";
            this.txtCollisionStepsEndofCart.ReadOnly = true;
            this.txtCollisionStepsEndofCart.Size = new System.Drawing.Size(345, 21);
            this.txtCollisionStepsEndofCart.TabIndex = 71;
            // 
            // txtCollisionStepsHole
            // 
            appearance63.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.txtCollisionStepsHole.Appearance = appearance63;
            dropDownEditorButton4.Control = this.cntrlCollisionStepsHoleLabel;
            dropDownEditorButton4.Text = "...";
            this.txtCollisionStepsHole.ButtonsRight.Add(dropDownEditorButton4);
            this.txtCollisionStepsHole.Location = new System.Drawing.Point(135, 248);
            this.txtCollisionStepsHole.Margin = new System.Windows.Forms.Padding(5);
            this.txtCollisionStepsHole.Name = "txtCollisionStepsHole";
            this.txtCollisionStepsHole.ReadOnly = true;
            this.txtCollisionStepsHole.Size = new System.Drawing.Size(345, 21);
            this.txtCollisionStepsHole.TabIndex = 71;
            // 
            // ultraLabel79
            // 
            appearance64.TextHAlignAsString = "Left";
            appearance64.TextVAlignAsString = "Middle";
            this.ultraLabel79.Appearance = appearance64;
            this.ultraLabel79.Location = new System.Drawing.Point(30, 430);
            this.ultraLabel79.Margin = new System.Windows.Forms.Padding(5);
            this.ultraLabel79.Name = "ultraLabel79";
            this.ultraLabel79.Size = new System.Drawing.Size(100, 23);
            this.ultraLabel79.TabIndex = 70;
            this.ultraLabel79.Text = "Collision Steps";
            // 
            // lblCollisionStepsHole
            // 
            appearance65.TextHAlignAsString = "Left";
            appearance65.TextVAlignAsString = "Middle";
            this.lblCollisionStepsHole.Appearance = appearance65;
            this.lblCollisionStepsHole.Location = new System.Drawing.Point(30, 246);
            this.lblCollisionStepsHole.Margin = new System.Windows.Forms.Padding(5);
            this.lblCollisionStepsHole.Name = "lblCollisionStepsHole";
            this.lblCollisionStepsHole.Size = new System.Drawing.Size(100, 23);
            this.lblCollisionStepsHole.TabIndex = 70;
            this.lblCollisionStepsHole.Text = "Collision Steps";
            // 
            // lblHoelLabelFlex
            // 
            appearance66.TextHAlignAsString = "Left";
            appearance66.TextVAlignAsString = "Middle";
            this.lblHoelLabelFlex.Appearance = appearance66;
            this.lblHoelLabelFlex.Location = new System.Drawing.Point(463, 219);
            this.lblHoelLabelFlex.Margin = new System.Windows.Forms.Padding(5);
            this.lblHoelLabelFlex.Name = "lblHoelLabelFlex";
            this.lblHoelLabelFlex.Size = new System.Drawing.Size(113, 23);
            this.lblHoelLabelFlex.TabIndex = 68;
            this.lblHoelLabelFlex.Text = "Hole Label Flex (mm)";
            // 
            // ckbxPrintHoleLabels
            // 
            this.ckbxPrintHoleLabels.Location = new System.Drawing.Point(30, 219);
            this.ckbxPrintHoleLabels.Margin = new System.Windows.Forms.Padding(2);
            this.ckbxPrintHoleLabels.Name = "ckbxPrintHoleLabels";
            this.ckbxPrintHoleLabels.Size = new System.Drawing.Size(199, 20);
            this.ckbxPrintHoleLabels.TabIndex = 67;
            this.ckbxPrintHoleLabels.Text = "Print Hole Labels";
            // 
            // ultraLabel83
            // 
            appearance67.BackColor = System.Drawing.Color.Gray;
            appearance67.BackColor2 = System.Drawing.Color.Silver;
            appearance67.TextHAlignAsString = "Center";
            appearance67.TextVAlignAsString = "Middle";
            this.ultraLabel83.Appearance = appearance67;
            this.ultraLabel83.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel83.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel83.Location = new System.Drawing.Point(101, 202);
            this.ultraLabel83.Name = "ultraLabel83";
            this.ultraLabel83.Size = new System.Drawing.Size(563, 1);
            this.ultraLabel83.TabIndex = 66;
            this.ultraLabel83.Text = "ultraLabel1";
            // 
            // lblHoleLabels
            // 
            appearance68.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance68.TextHAlignAsString = "Left";
            appearance68.TextVAlignAsString = "Middle";
            this.lblHoleLabels.Appearance = appearance68;
            this.lblHoleLabels.Location = new System.Drawing.Point(17, 191);
            this.lblHoleLabels.Name = "lblHoleLabels";
            this.lblHoleLabels.Size = new System.Drawing.Size(66, 23);
            this.lblHoleLabels.TabIndex = 65;
            this.lblHoleLabels.Text = "Hole Labels";
            // 
            // cbFontSize4Accessory
            // 
            this.cbFontSize4Accessory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem45.DataValue = "Large";
            valueListItem45.DisplayText = "Large";
            valueListItem46.DataValue = "Small";
            valueListItem46.DisplayText = "Small";
            valueListItem47.DataValue = "ExtraLarge";
            valueListItem47.DisplayText = "Extra Large";
            valueListItem48.DataValue = "Alpine";
            valueListItem48.DisplayText = "Alpine";
            this.cbFontSize4Accessory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem45,
            valueListItem46,
            valueListItem47,
            valueListItem48});
            this.cbFontSize4Accessory.Location = new System.Drawing.Point(597, 167);
            this.cbFontSize4Accessory.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSize4Accessory.Name = "cbFontSize4Accessory";
            this.cbFontSize4Accessory.Size = new System.Drawing.Size(81, 21);
            this.cbFontSize4Accessory.TabIndex = 64;
            // 
            // lblFontSize4Accessory
            // 
            appearance69.TextHAlignAsString = "Left";
            appearance69.TextVAlignAsString = "Middle";
            this.lblFontSize4Accessory.Appearance = appearance69;
            this.lblFontSize4Accessory.Location = new System.Drawing.Point(520, 164);
            this.lblFontSize4Accessory.Name = "lblFontSize4Accessory";
            this.lblFontSize4Accessory.Size = new System.Drawing.Size(65, 23);
            this.lblFontSize4Accessory.TabIndex = 63;
            this.lblFontSize4Accessory.Text = "Font Size";
            // 
            // cbFontSize3Accessory
            // 
            this.cbFontSize3Accessory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem49.DataValue = "Large";
            valueListItem49.DisplayText = "Large";
            valueListItem50.DataValue = "Small";
            valueListItem50.DisplayText = "Small";
            valueListItem51.DataValue = "ExtraLarge";
            valueListItem51.DisplayText = "Extra Large";
            valueListItem52.DataValue = "Alpine";
            valueListItem52.DisplayText = "Alpine";
            this.cbFontSize3Accessory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem49,
            valueListItem50,
            valueListItem51,
            valueListItem52});
            this.cbFontSize3Accessory.Location = new System.Drawing.Point(434, 166);
            this.cbFontSize3Accessory.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSize3Accessory.Name = "cbFontSize3Accessory";
            this.cbFontSize3Accessory.Size = new System.Drawing.Size(81, 21);
            this.cbFontSize3Accessory.TabIndex = 62;
            // 
            // lblFontSize3Accessory
            // 
            appearance70.TextHAlignAsString = "Left";
            appearance70.TextVAlignAsString = "Middle";
            this.lblFontSize3Accessory.Appearance = appearance70;
            this.lblFontSize3Accessory.Location = new System.Drawing.Point(359, 163);
            this.lblFontSize3Accessory.Name = "lblFontSize3Accessory";
            this.lblFontSize3Accessory.Size = new System.Drawing.Size(65, 23);
            this.lblFontSize3Accessory.TabIndex = 61;
            this.lblFontSize3Accessory.Text = "Font Size";
            // 
            // cbFontSize2Accessory
            // 
            this.cbFontSize2Accessory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem53.DataValue = "Large";
            valueListItem53.DisplayText = "Large";
            valueListItem54.DataValue = "Small";
            valueListItem54.DisplayText = "Small";
            valueListItem55.DataValue = "ExtraLarge";
            valueListItem55.DisplayText = "Extra Large";
            valueListItem56.DataValue = "Alpine";
            valueListItem56.DisplayText = "Alpine";
            this.cbFontSize2Accessory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem53,
            valueListItem54,
            valueListItem55,
            valueListItem56});
            this.cbFontSize2Accessory.Location = new System.Drawing.Point(270, 165);
            this.cbFontSize2Accessory.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSize2Accessory.Name = "cbFontSize2Accessory";
            this.cbFontSize2Accessory.Size = new System.Drawing.Size(81, 21);
            this.cbFontSize2Accessory.TabIndex = 60;
            // 
            // lblFontSize2Accessory
            // 
            appearance71.TextHAlignAsString = "Left";
            appearance71.TextVAlignAsString = "Middle";
            this.lblFontSize2Accessory.Appearance = appearance71;
            this.lblFontSize2Accessory.Location = new System.Drawing.Point(192, 164);
            this.lblFontSize2Accessory.Name = "lblFontSize2Accessory";
            this.lblFontSize2Accessory.Size = new System.Drawing.Size(85, 23);
            this.lblFontSize2Accessory.TabIndex = 59;
            this.lblFontSize2Accessory.Text = "Font Size";
            // 
            // cbFontSize1Accessory
            // 
            this.cbFontSize1Accessory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem57.DataValue = "Large";
            valueListItem57.DisplayText = "Large";
            valueListItem58.DataValue = "Small";
            valueListItem58.DisplayText = "Small";
            valueListItem59.DataValue = "ExtraLarge";
            valueListItem59.DisplayText = "Extra Large";
            valueListItem60.DataValue = "Alpine";
            valueListItem60.DisplayText = "Alpine";
            this.cbFontSize1Accessory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem57,
            valueListItem58,
            valueListItem59,
            valueListItem60});
            this.cbFontSize1Accessory.Location = new System.Drawing.Point(105, 166);
            this.cbFontSize1Accessory.Margin = new System.Windows.Forms.Padding(5);
            this.cbFontSize1Accessory.Name = "cbFontSize1Accessory";
            this.cbFontSize1Accessory.Size = new System.Drawing.Size(81, 21);
            this.cbFontSize1Accessory.TabIndex = 58;
            // 
            // lblFontSize1Accessory
            // 
            appearance72.TextHAlignAsString = "Left";
            appearance72.TextVAlignAsString = "Middle";
            this.lblFontSize1Accessory.Appearance = appearance72;
            this.lblFontSize1Accessory.Location = new System.Drawing.Point(30, 164);
            this.lblFontSize1Accessory.Name = "lblFontSize1Accessory";
            this.lblFontSize1Accessory.Size = new System.Drawing.Size(65, 23);
            this.lblFontSize1Accessory.TabIndex = 57;
            this.lblFontSize1Accessory.Text = "Font Size";
            // 
            // cbTextDirection4Accessory
            // 
            this.cbTextDirection4Accessory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem61.DataValue = "Normal";
            valueListItem61.DisplayText = "Normal";
            valueListItem62.DataValue = "VerticalLeft";
            valueListItem62.DisplayText = "Vertical Left";
            valueListItem63.DataValue = "VerticalRight";
            valueListItem63.DisplayText = "Vertical Right";
            valueListItem64.DataValue = "UpsideDown";
            valueListItem64.DisplayText = "Upside Down";
            this.cbTextDirection4Accessory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem61,
            valueListItem62,
            valueListItem63,
            valueListItem64});
            this.cbTextDirection4Accessory.Location = new System.Drawing.Point(597, 136);
            this.cbTextDirection4Accessory.Margin = new System.Windows.Forms.Padding(5);
            this.cbTextDirection4Accessory.Name = "cbTextDirection4Accessory";
            this.cbTextDirection4Accessory.Size = new System.Drawing.Size(81, 21);
            this.cbTextDirection4Accessory.TabIndex = 56;
            // 
            // lblTextDirection4Accessory
            // 
            appearance73.TextHAlignAsString = "Left";
            appearance73.TextVAlignAsString = "Middle";
            this.lblTextDirection4Accessory.Appearance = appearance73;
            this.lblTextDirection4Accessory.Location = new System.Drawing.Point(520, 133);
            this.lblTextDirection4Accessory.Name = "lblTextDirection4Accessory";
            this.lblTextDirection4Accessory.Size = new System.Drawing.Size(78, 23);
            this.lblTextDirection4Accessory.TabIndex = 55;
            this.lblTextDirection4Accessory.Text = "Text Direction";
            // 
            // cbTextDirection3Accessory
            // 
            this.cbTextDirection3Accessory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem65.DataValue = "Normal";
            valueListItem65.DisplayText = "Normal";
            valueListItem66.DataValue = "VerticalLeft";
            valueListItem66.DisplayText = "Vertical Left";
            valueListItem67.DataValue = "VerticalRight";
            valueListItem67.DisplayText = "Vertical Right";
            valueListItem68.DataValue = "UpsideDown";
            valueListItem68.DisplayText = "Upside Down";
            this.cbTextDirection3Accessory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem65,
            valueListItem66,
            valueListItem67,
            valueListItem68});
            this.cbTextDirection3Accessory.Location = new System.Drawing.Point(434, 135);
            this.cbTextDirection3Accessory.Margin = new System.Windows.Forms.Padding(5);
            this.cbTextDirection3Accessory.Name = "cbTextDirection3Accessory";
            this.cbTextDirection3Accessory.Size = new System.Drawing.Size(81, 21);
            this.cbTextDirection3Accessory.TabIndex = 54;
            // 
            // lblTextDirection3Accessory
            // 
            appearance74.TextHAlignAsString = "Left";
            appearance74.TextVAlignAsString = "Middle";
            this.lblTextDirection3Accessory.Appearance = appearance74;
            this.lblTextDirection3Accessory.Location = new System.Drawing.Point(359, 134);
            this.lblTextDirection3Accessory.Name = "lblTextDirection3Accessory";
            this.lblTextDirection3Accessory.Size = new System.Drawing.Size(77, 23);
            this.lblTextDirection3Accessory.TabIndex = 53;
            this.lblTextDirection3Accessory.Text = "Text Direction";
            // 
            // cbTextDirection2Accessory
            // 
            this.cbTextDirection2Accessory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem69.DataValue = "Normal";
            valueListItem69.DisplayText = "Normal";
            valueListItem70.DataValue = "VerticalLeft";
            valueListItem70.DisplayText = "Vertical Left";
            valueListItem71.DataValue = "VerticalRight";
            valueListItem71.DisplayText = "Vertical Right";
            valueListItem72.DataValue = "UpsideDown";
            valueListItem72.DisplayText = "Upside Down";
            this.cbTextDirection2Accessory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem69,
            valueListItem70,
            valueListItem71,
            valueListItem72});
            this.cbTextDirection2Accessory.Location = new System.Drawing.Point(270, 134);
            this.cbTextDirection2Accessory.Margin = new System.Windows.Forms.Padding(5);
            this.cbTextDirection2Accessory.Name = "cbTextDirection2Accessory";
            this.cbTextDirection2Accessory.Size = new System.Drawing.Size(81, 21);
            this.cbTextDirection2Accessory.TabIndex = 52;
            // 
            // cbTextDirection1Accessory
            // 
            this.cbTextDirection1Accessory.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem73.DataValue = "Normal";
            valueListItem73.DisplayText = "Normal";
            valueListItem74.DataValue = "VerticalLeft";
            valueListItem74.DisplayText = "Vertical Left";
            valueListItem75.DataValue = "VerticalRight";
            valueListItem75.DisplayText = "Vertical Right";
            valueListItem76.DataValue = "UpsideDown";
            valueListItem76.DisplayText = "Upside Down";
            this.cbTextDirection1Accessory.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem73,
            valueListItem74,
            valueListItem75,
            valueListItem76});
            this.cbTextDirection1Accessory.Location = new System.Drawing.Point(105, 135);
            this.cbTextDirection1Accessory.Margin = new System.Windows.Forms.Padding(5);
            this.cbTextDirection1Accessory.Name = "cbTextDirection1Accessory";
            this.cbTextDirection1Accessory.Size = new System.Drawing.Size(81, 21);
            this.cbTextDirection1Accessory.TabIndex = 50;
            // 
            // lblTextDirection1Accessory
            // 
            appearance76.TextHAlignAsString = "Left";
            appearance76.TextVAlignAsString = "Middle";
            this.lblTextDirection1Accessory.Appearance = appearance76;
            this.lblTextDirection1Accessory.Location = new System.Drawing.Point(30, 135);
            this.lblTextDirection1Accessory.Name = "lblTextDirection1Accessory";
            this.lblTextDirection1Accessory.Size = new System.Drawing.Size(77, 23);
            this.lblTextDirection1Accessory.TabIndex = 49;
            this.lblTextDirection1Accessory.Text = "Text Direction";
            // 
            // ckbxPrint4Accessory
            // 
            this.ckbxPrint4Accessory.Location = new System.Drawing.Point(520, 104);
            this.ckbxPrint4Accessory.Name = "ckbxPrint4Accessory";
            this.ckbxPrint4Accessory.Size = new System.Drawing.Size(161, 20);
            this.ckbxPrint4Accessory.TabIndex = 45;
            this.ckbxPrint4Accessory.Text = "Print to Reference Side 4";
            // 
            // ckbxPrint3Accessory
            // 
            this.ckbxPrint3Accessory.Location = new System.Drawing.Point(359, 104);
            this.ckbxPrint3Accessory.Name = "ckbxPrint3Accessory";
            this.ckbxPrint3Accessory.Size = new System.Drawing.Size(150, 20);
            this.ckbxPrint3Accessory.TabIndex = 44;
            this.ckbxPrint3Accessory.Text = "Print to Reference Side 3";
            // 
            // ckbxPrint2Accessory
            // 
            this.ckbxPrint2Accessory.Location = new System.Drawing.Point(192, 104);
            this.ckbxPrint2Accessory.Name = "ckbxPrint2Accessory";
            this.ckbxPrint2Accessory.Size = new System.Drawing.Size(152, 20);
            this.ckbxPrint2Accessory.TabIndex = 47;
            this.ckbxPrint2Accessory.Text = "Print to Reference Side 2";
            // 
            // ckbxPrint1Accessory
            // 
            this.ckbxPrint1Accessory.Location = new System.Drawing.Point(30, 104);
            this.ckbxPrint1Accessory.Name = "ckbxPrint1Accessory";
            this.ckbxPrint1Accessory.Size = new System.Drawing.Size(156, 20);
            this.ckbxPrint1Accessory.TabIndex = 46;
            this.ckbxPrint1Accessory.Text = "Print to Reference Side 1";
            // 
            // txtCollisionStepsAccessory
            // 
            appearance77.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.txtCollisionStepsAccessory.Appearance = appearance77;
            dropDownEditorButton5.Control = this.cntrlCollisionStepsAccessoryLabel;
            dropDownEditorButton5.Text = "...";
            this.txtCollisionStepsAccessory.ButtonsRight.Add(dropDownEditorButton5);
            this.txtCollisionStepsAccessory.Location = new System.Drawing.Point(135, 65);
            this.txtCollisionStepsAccessory.Margin = new System.Windows.Forms.Padding(5);
            this.txtCollisionStepsAccessory.Name = "txtCollisionStepsAccessory";
            this.txtCollisionStepsAccessory.ReadOnly = true;
            this.txtCollisionStepsAccessory.Size = new System.Drawing.Size(345, 21);
            this.txtCollisionStepsAccessory.TabIndex = 16;
            // 
            // lblCollisionSteps
            // 
            appearance78.TextHAlignAsString = "Left";
            appearance78.TextVAlignAsString = "Middle";
            this.lblCollisionSteps.Appearance = appearance78;
            this.lblCollisionSteps.Location = new System.Drawing.Point(30, 63);
            this.lblCollisionSteps.Margin = new System.Windows.Forms.Padding(5);
            this.lblCollisionSteps.Name = "lblCollisionSteps";
            this.lblCollisionSteps.Size = new System.Drawing.Size(100, 23);
            this.lblCollisionSteps.TabIndex = 15;
            this.lblCollisionSteps.Text = "Collision Steps";
            // 
            // lblAccessoryLabelFlex
            // 
            appearance79.TextHAlignAsString = "Left";
            appearance79.TextVAlignAsString = "Middle";
            this.lblAccessoryLabelFlex.Appearance = appearance79;
            this.lblAccessoryLabelFlex.Location = new System.Drawing.Point(434, 37);
            this.lblAccessoryLabelFlex.Margin = new System.Windows.Forms.Padding(5);
            this.lblAccessoryLabelFlex.Name = "lblAccessoryLabelFlex";
            this.lblAccessoryLabelFlex.Size = new System.Drawing.Size(142, 23);
            this.lblAccessoryLabelFlex.TabIndex = 13;
            this.lblAccessoryLabelFlex.Text = "Accessory Label Flex (mm)";
            // 
            // ckbxPrintAccessoryLabels
            // 
            this.ckbxPrintAccessoryLabels.Location = new System.Drawing.Point(30, 36);
            this.ckbxPrintAccessoryLabels.Margin = new System.Windows.Forms.Padding(2);
            this.ckbxPrintAccessoryLabels.Name = "ckbxPrintAccessoryLabels";
            this.ckbxPrintAccessoryLabels.Size = new System.Drawing.Size(199, 20);
            this.ckbxPrintAccessoryLabels.TabIndex = 12;
            this.ckbxPrintAccessoryLabels.Text = "Print Accessory Labels";
            // 
            // ultraLabel63
            // 
            appearance80.BackColor = System.Drawing.Color.Gray;
            appearance80.BackColor2 = System.Drawing.Color.Silver;
            appearance80.TextHAlignAsString = "Center";
            appearance80.TextVAlignAsString = "Middle";
            this.ultraLabel63.Appearance = appearance80;
            this.ultraLabel63.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel63.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel63.Location = new System.Drawing.Point(133, 20);
            this.ultraLabel63.Name = "ultraLabel63";
            this.ultraLabel63.Size = new System.Drawing.Size(533, 1);
            this.ultraLabel63.TabIndex = 3;
            this.ultraLabel63.Text = "ultraLabel1";
            // 
            // lblAccessoryLabels
            // 
            appearance81.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance81.TextHAlignAsString = "Left";
            appearance81.TextVAlignAsString = "Middle";
            this.lblAccessoryLabels.Appearance = appearance81;
            this.lblAccessoryLabels.Location = new System.Drawing.Point(17, 8);
            this.lblAccessoryLabels.Name = "lblAccessoryLabels";
            this.lblAccessoryLabels.Size = new System.Drawing.Size(102, 23);
            this.lblAccessoryLabels.TabIndex = 2;
            this.lblAccessoryLabels.Text = "Accessory Labels";
            // 
            // ultraTabPageControl14
            // 
            this.ultraTabPageControl14.Controls.Add(this.panelMarkingOperations);
            this.ultraTabPageControl14.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl14.Name = "ultraTabPageControl14";
            this.ultraTabPageControl14.Size = new System.Drawing.Size(688, 650);
            // 
            // panelMarkingOperations
            // 
            this.panelMarkingOperations.BackColor = System.Drawing.Color.White;
            this.panelMarkingOperations.Controls.Add(this.ultraLabel62);
            this.panelMarkingOperations.Controls.Add(this.ckbxPrintRefSide4Double);
            this.panelMarkingOperations.Controls.Add(this.ckbxPrintRefSide3Double);
            this.panelMarkingOperations.Controls.Add(this.ckbxPrintRefSide2Double);
            this.panelMarkingOperations.Controls.Add(this.ckbxPrintRefSide1Double);
            this.panelMarkingOperations.Controls.Add(this.ckbxAllowLabelsDoubleMarks);
            this.panelMarkingOperations.Controls.Add(this.ckbxPrintDoubleMarks);
            this.panelMarkingOperations.Controls.Add(this.lblDoubleMarks);
            this.panelMarkingOperations.Controls.Add(this.ckbxPrintSingleRefSide4);
            this.panelMarkingOperations.Controls.Add(this.ckbxSinglePrintRefSide3);
            this.panelMarkingOperations.Controls.Add(this.ckbxSinglePrintRefSide2);
            this.panelMarkingOperations.Controls.Add(this.ckbxSinglePrintRefSide1);
            this.panelMarkingOperations.Controls.Add(this.ckbxPrintSingleMarks);
            this.panelMarkingOperations.Controls.Add(this.ultraLabel60);
            this.panelMarkingOperations.Controls.Add(this.lblSingleMarks);
            this.panelMarkingOperations.Controls.Add(this.btnHundeggerSettingsMarking);
            this.panelMarkingOperations.Controls.Add(this.btnAlpineSettingsMarking);
            this.panelMarkingOperations.Controls.Add(this.ultraLabel58);
            this.panelMarkingOperations.Controls.Add(this.lblSettingsMarking);
            this.panelMarkingOperations.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMarkingOperations.Location = new System.Drawing.Point(0, 0);
            this.panelMarkingOperations.Name = "panelMarkingOperations";
            this.panelMarkingOperations.Size = new System.Drawing.Size(688, 650);
            this.panelMarkingOperations.TabIndex = 0;
            // 
            // ultraLabel62
            // 
            appearance82.BackColor = System.Drawing.Color.Gray;
            appearance82.BackColor2 = System.Drawing.Color.Silver;
            appearance82.TextHAlignAsString = "Center";
            appearance82.TextVAlignAsString = "Middle";
            this.ultraLabel62.Appearance = appearance82;
            this.ultraLabel62.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel62.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel62.Location = new System.Drawing.Point(110, 248);
            this.ultraLabel62.Name = "ultraLabel62";
            this.ultraLabel62.Size = new System.Drawing.Size(553, 1);
            this.ultraLabel62.TabIndex = 51;
            this.ultraLabel62.Text = "ultraLabel1";
            // 
            // ckbxPrintRefSide4Double
            // 
            this.ckbxPrintRefSide4Double.Location = new System.Drawing.Point(257, 316);
            this.ckbxPrintRefSide4Double.Name = "ckbxPrintRefSide4Double";
            this.ckbxPrintRefSide4Double.Size = new System.Drawing.Size(154, 20);
            this.ckbxPrintRefSide4Double.TabIndex = 48;
            this.ckbxPrintRefSide4Double.Text = "Print to Reference Side 4";
            // 
            // ckbxPrintRefSide3Double
            // 
            this.ckbxPrintRefSide3Double.Location = new System.Drawing.Point(257, 290);
            this.ckbxPrintRefSide3Double.Name = "ckbxPrintRefSide3Double";
            this.ckbxPrintRefSide3Double.Size = new System.Drawing.Size(154, 20);
            this.ckbxPrintRefSide3Double.TabIndex = 47;
            this.ckbxPrintRefSide3Double.Text = "Print to Reference Side 3";
            // 
            // ckbxPrintRefSide2Double
            // 
            this.ckbxPrintRefSide2Double.Location = new System.Drawing.Point(67, 316);
            this.ckbxPrintRefSide2Double.Name = "ckbxPrintRefSide2Double";
            this.ckbxPrintRefSide2Double.Size = new System.Drawing.Size(166, 20);
            this.ckbxPrintRefSide2Double.TabIndex = 50;
            this.ckbxPrintRefSide2Double.Text = "Print to Reference Side 2";
            // 
            // ckbxPrintRefSide1Double
            // 
            this.ckbxPrintRefSide1Double.Location = new System.Drawing.Point(66, 290);
            this.ckbxPrintRefSide1Double.Name = "ckbxPrintRefSide1Double";
            this.ckbxPrintRefSide1Double.Size = new System.Drawing.Size(167, 20);
            this.ckbxPrintRefSide1Double.TabIndex = 49;
            this.ckbxPrintRefSide1Double.Text = "Print to Reference Side 1";
            // 
            // ckbxAllowLabelsDoubleMarks
            // 
            this.ckbxAllowLabelsDoubleMarks.Location = new System.Drawing.Point(46, 353);
            this.ckbxAllowLabelsDoubleMarks.Name = "ckbxAllowLabelsDoubleMarks";
            this.ckbxAllowLabelsDoubleMarks.Size = new System.Drawing.Size(256, 20);
            this.ckbxAllowLabelsDoubleMarks.TabIndex = 41;
        }
    }
}

#pragma warning restore 1591
