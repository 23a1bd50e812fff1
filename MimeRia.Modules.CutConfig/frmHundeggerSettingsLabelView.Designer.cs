using MimeRia.Modules.CutConfig.Interface;

namespace MimeRia.Modules.CutConfig
{
    partial class frmHundeggerSettingsLabelView
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support.
        /// </summary>
        private void InitializeComponent()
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
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmHundeggerSettingsLabelView));
            this.ultraLabel10 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel9 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel8 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel7 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblLocationLabel = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel11 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel12 = new Infragistics.Win.Misc.UltraLabel();
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.spnLabelAngleHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnLabelHeightHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnLabelPaddingHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnLabelBottomSpacingHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnLabelRegionHeightHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnOffsetAccessoryLabelsHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnOffsetCartingLabelsHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnOffsetHoleLabelsHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnOffsetIntersectionLabelsHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnOffsetMemberLabelsHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.cbDefaultLabelAlignmentHund = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbLabelPlacementHund = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelAngleHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelHeightHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelPaddingHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelBottomSpacingHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelRegionHeightHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetAccessoryLabelsHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetCartingLabelsHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetHoleLabelsHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetIntersectionLabelsHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetMemberLabelsHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDefaultLabelAlignmentHund)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLabelPlacementHund)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraLabel10
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.ultraLabel10.Appearance = appearance1;
            this.ultraLabel10.Location = new System.Drawing.Point(12, 282);
            this.ultraLabel10.Name = "ultraLabel10";
            this.ultraLabel10.Size = new System.Drawing.Size(134, 23);
            this.ultraLabel10.TabIndex = 53;
            this.ultraLabel10.Text = "Offset Hole Labels (mm)";
            // 
            // ultraLabel9
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.ultraLabel9.Appearance = appearance2;
            this.ultraLabel9.Location = new System.Drawing.Point(12, 252);
            this.ultraLabel9.Name = "ultraLabel9";
            this.ultraLabel9.Size = new System.Drawing.Size(159, 23);
            this.ultraLabel9.TabIndex = 51;
            this.ultraLabel9.Text = "Offset Carting Labels (mm)";
            // 
            // ultraLabel8
            // 
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.ultraLabel8.Appearance = appearance3;
            this.ultraLabel8.Location = new System.Drawing.Point(12, 222);
            this.ultraLabel8.Name = "ultraLabel8";
            this.ultraLabel8.Size = new System.Drawing.Size(159, 23);
            this.ultraLabel8.TabIndex = 49;
            this.ultraLabel8.Text = "Offset Accessory Labels (mm)";
            // 
            // ultraLabel7
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.ultraLabel7.Appearance = appearance4;
            this.ultraLabel7.Location = new System.Drawing.Point(12, 192);
            this.ultraLabel7.Name = "ultraLabel7";
            this.ultraLabel7.Size = new System.Drawing.Size(186, 23);
            this.ultraLabel7.TabIndex = 47;
            this.ultraLabel7.Text = "Label Region Bottom Spacing (mm)";
            // 
            // ultraLabel6
            // 
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.ultraLabel6.Appearance = appearance5;
            this.ultraLabel6.Location = new System.Drawing.Point(12, 162);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(168, 23);
            this.ultraLabel6.TabIndex = 45;
            this.ultraLabel6.Text = "Label Region Height (mm)";
            // 
            // ultraLabel5
            // 
            appearance6.TextHAlignAsString = "Left";
            appearance6.TextVAlignAsString = "Middle";
            this.ultraLabel5.Appearance = appearance6;
            this.ultraLabel5.Location = new System.Drawing.Point(12, 132);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(117, 23);
            this.ultraLabel5.TabIndex = 43;
            this.ultraLabel5.Text = "Label Padding (mm)";
            // 
            // ultraLabel4
            // 
            appearance7.TextHAlignAsString = "Left";
            appearance7.TextVAlignAsString = "Middle";
            this.ultraLabel4.Appearance = appearance7;
            this.ultraLabel4.Location = new System.Drawing.Point(12, 102);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(150, 23);
            this.ultraLabel4.TabIndex = 41;
            this.ultraLabel4.Text = "Default Label Alignment";
            // 
            // ultraLabel3
            // 
            appearance8.TextHAlignAsString = "Left";
            appearance8.TextVAlignAsString = "Middle";
            this.ultraLabel3.Appearance = appearance8;
            this.ultraLabel3.Location = new System.Drawing.Point(12, 72);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(117, 23);
            this.ultraLabel3.TabIndex = 39;
            this.ultraLabel3.Text = "Label Angle (degrees)";
            // 
            // ultraLabel1
            // 
            appearance9.TextHAlignAsString = "Left";
            appearance9.TextVAlignAsString = "Middle";
            this.ultraLabel1.Appearance = appearance9;
            this.ultraLabel1.Location = new System.Drawing.Point(12, 42);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(117, 23);
            this.ultraLabel1.TabIndex = 35;
            this.ultraLabel1.Text = "Label Height (mm)";
            // 
            // lblLocationLabel
            // 
            appearance10.TextHAlignAsString = "Left";
            appearance10.TextVAlignAsString = "Middle";
            this.lblLocationLabel.Appearance = appearance10;
            this.lblLocationLabel.Location = new System.Drawing.Point(12, 12);
            this.lblLocationLabel.Name = "lblLocationLabel";
            this.lblLocationLabel.Size = new System.Drawing.Size(117, 23);
            this.lblLocationLabel.TabIndex = 33;
            this.lblLocationLabel.Text = "Label Placement";
            // 
            // ultraLabel11
            // 
            appearance11.TextHAlignAsString = "Left";
            appearance11.TextVAlignAsString = "Middle";
            this.ultraLabel11.Appearance = appearance11;
            this.ultraLabel11.Location = new System.Drawing.Point(12, 342);
            this.ultraLabel11.Name = "ultraLabel11";
            this.ultraLabel11.Size = new System.Drawing.Size(186, 23);
            this.ultraLabel11.TabIndex = 57;
            this.ultraLabel11.Text = "Offset Member Labels (mm)";
            // 
            // ultraLabel12
            // 
            appearance12.TextHAlignAsString = "Left";
            appearance12.TextVAlignAsString = "Middle";
            this.ultraLabel12.Appearance = appearance12;
            this.ultraLabel12.Location = new System.Drawing.Point(12, 312);
            this.ultraLabel12.Name = "ultraLabel12";
            this.ultraLabel12.Size = new System.Drawing.Size(186, 23);
            this.ultraLabel12.TabIndex = 55;
            this.ultraLabel12.Text = "Offset Intersection Labels (mm)";
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(304, 390);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 60;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(214, 390);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 59;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // spnLabelAngleHundegger
            // 
            this.spnLabelAngleHundegger.Location = new System.Drawing.Point(226, 73);
            this.spnLabelAngleHundegger.MaskInput = "nnn.nn";
            this.spnLabelAngleHundegger.MaxValue = 360;
            this.spnLabelAngleHundegger.MinValue = 0;
            this.spnLabelAngleHundegger.Name = "spnLabelAngleHundegger";
            this.spnLabelAngleHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnLabelAngleHundegger.PromptChar = ' ';
            this.spnLabelAngleHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnLabelAngleHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnLabelAngleHundegger.TabIndex = 61;
            // 
            // spnLabelHeightHundegger
            // 
            this.spnLabelHeightHundegger.Location = new System.Drawing.Point(226, 43);
            this.spnLabelHeightHundegger.MaskInput = "nn.nn";
            this.spnLabelHeightHundegger.MaxValue = 30;
            this.spnLabelHeightHundegger.MinValue = 0;
            this.spnLabelHeightHundegger.Name = "spnLabelHeightHundegger";
            this.spnLabelHeightHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnLabelHeightHundegger.PromptChar = ' ';
            this.spnLabelHeightHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnLabelHeightHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnLabelHeightHundegger.TabIndex = 62;
            // 
            // spnLabelPaddingHundegger
            // 
            this.spnLabelPaddingHundegger.Location = new System.Drawing.Point(226, 133);
            this.spnLabelPaddingHundegger.MaskInput = "nnn.nn";
            this.spnLabelPaddingHundegger.MaxValue = 100;
            this.spnLabelPaddingHundegger.MinValue = 0;
            this.spnLabelPaddingHundegger.Name = "spnLabelPaddingHundegger";
            this.spnLabelPaddingHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnLabelPaddingHundegger.PromptChar = ' ';
            this.spnLabelPaddingHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnLabelPaddingHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnLabelPaddingHundegger.TabIndex = 64;
            // 
            // spnLabelBottomSpacingHundegger
            // 
            this.spnLabelBottomSpacingHundegger.Location = new System.Drawing.Point(226, 193);
            this.spnLabelBottomSpacingHundegger.MaskInput = "nnn.nn";
            this.spnLabelBottomSpacingHundegger.MaxValue = 100;
            this.spnLabelBottomSpacingHundegger.MinValue = 0;
            this.spnLabelBottomSpacingHundegger.Name = "spnLabelBottomSpacingHundegger";
            this.spnLabelBottomSpacingHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnLabelBottomSpacingHundegger.PromptChar = ' ';
            this.spnLabelBottomSpacingHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnLabelBottomSpacingHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnLabelBottomSpacingHundegger.TabIndex = 65;
            // 
            // spnLabelRegionHeightHundegger
            // 
            this.spnLabelRegionHeightHundegger.Location = new System.Drawing.Point(226, 163);
            this.spnLabelRegionHeightHundegger.MaskInput = "nn.nn";
            this.spnLabelRegionHeightHundegger.MaxValue = 90;
            this.spnLabelRegionHeightHundegger.MinValue = 10;
            this.spnLabelRegionHeightHundegger.Name = "spnLabelRegionHeightHundegger";
            this.spnLabelRegionHeightHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnLabelRegionHeightHundegger.PromptChar = ' ';
            this.spnLabelRegionHeightHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnLabelRegionHeightHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnLabelRegionHeightHundegger.TabIndex = 66;
            // 
            // spnOffsetAccessoryLabelsHundegger
            // 
            this.spnOffsetAccessoryLabelsHundegger.Location = new System.Drawing.Point(226, 223);
            this.spnOffsetAccessoryLabelsHundegger.MaskInput = "-nnn.nn";
            this.spnOffsetAccessoryLabelsHundegger.MaxValue = 100;
            this.spnOffsetAccessoryLabelsHundegger.MinValue = -100;
            this.spnOffsetAccessoryLabelsHundegger.Name = "spnOffsetAccessoryLabelsHundegger";
            this.spnOffsetAccessoryLabelsHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnOffsetAccessoryLabelsHundegger.PromptChar = ' ';
            this.spnOffsetAccessoryLabelsHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnOffsetAccessoryLabelsHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnOffsetAccessoryLabelsHundegger.TabIndex = 67;
            // 
            // spnOffsetCartingLabelsHundegger
            // 
            this.spnOffsetCartingLabelsHundegger.Location = new System.Drawing.Point(226, 253);
            this.spnOffsetCartingLabelsHundegger.MaskInput = "-nnn.nn";
            this.spnOffsetCartingLabelsHundegger.MaxValue = 100;
            this.spnOffsetCartingLabelsHundegger.MinValue = -100;
            this.spnOffsetCartingLabelsHundegger.Name = "spnOffsetCartingLabelsHundegger";
            this.spnOffsetCartingLabelsHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnOffsetCartingLabelsHundegger.PromptChar = ' ';
            this.spnOffsetCartingLabelsHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnOffsetCartingLabelsHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnOffsetCartingLabelsHundegger.TabIndex = 68;
            // 
            // spnOffsetHoleLabelsHundegger
            // 
            this.spnOffsetHoleLabelsHundegger.Location = new System.Drawing.Point(226, 283);
            this.spnOffsetHoleLabelsHundegger.MaskInput = "-nnn.nn";
            this.spnOffsetHoleLabelsHundegger.MaxValue = 100;
            this.spnOffsetHoleLabelsHundegger.MinValue = -100;
            this.spnOffsetHoleLabelsHundegger.Name = "spnOffsetHoleLabelsHundegger";
            this.spnOffsetHoleLabelsHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnOffsetHoleLabelsHundegger.PromptChar = ' ';
            this.spnOffsetHoleLabelsHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnOffsetHoleLabelsHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnOffsetHoleLabelsHundegger.TabIndex = 69;
            // 
            // spnOffsetIntersectionLabelsHundegger
            // 
            this.spnOffsetIntersectionLabelsHundegger.Location = new System.Drawing.Point(226, 313);
            this.spnOffsetIntersectionLabelsHundegger.MaskInput = "-nnn.nn";
            this.spnOffsetIntersectionLabelsHundegger.MaxValue = 100;
            this.spnOffsetIntersectionLabelsHundegger.MinValue = -100;
            this.spnOffsetIntersectionLabelsHundegger.Name = "spnOffsetIntersectionLabelsHundegger";
            this.spnOffsetIntersectionLabelsHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnOffsetIntersectionLabelsHundegger.PromptChar = ' ';
            this.spnOffsetIntersectionLabelsHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnOffsetIntersectionLabelsHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnOffsetIntersectionLabelsHundegger.TabIndex = 70;
            // 
            // spnOffsetMemberLabelsHundegger
            // 
            this.spnOffsetMemberLabelsHundegger.Location = new System.Drawing.Point(226, 343);
            this.spnOffsetMemberLabelsHundegger.MaskInput = "-nnn.nn";
            this.spnOffsetMemberLabelsHundegger.MaxValue = 100;
            this.spnOffsetMemberLabelsHundegger.MinValue = -100;
            this.spnOffsetMemberLabelsHundegger.Name = "spnOffsetMemberLabelsHundegger";
            this.spnOffsetMemberLabelsHundegger.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnOffsetMemberLabelsHundegger.PromptChar = ' ';
            this.spnOffsetMemberLabelsHundegger.Size = new System.Drawing.Size(153, 21);
            this.spnOffsetMemberLabelsHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnOffsetMemberLabelsHundegger.TabIndex = 71;
            // 
            // cbDefaultLabelAlignmentHund
            // 
            this.cbDefaultLabelAlignmentHund.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "Left";
            valueListItem1.DisplayText = "Left";
            valueListItem2.DataValue = "Center";
            valueListItem2.DisplayText = "Center";
            valueListItem3.DataValue = "Right";
            valueListItem3.DisplayText = "Right";
            this.cbDefaultLabelAlignmentHund.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.cbDefaultLabelAlignmentHund.Location = new System.Drawing.Point(226, 103);
            this.cbDefaultLabelAlignmentHund.Margin = new System.Windows.Forms.Padding(2);
            this.cbDefaultLabelAlignmentHund.Name = "cbDefaultLabelAlignmentHund";
            this.cbDefaultLabelAlignmentHund.Size = new System.Drawing.Size(153, 21);
            this.cbDefaultLabelAlignmentHund.TabIndex = 72;
            // 
            // cbLabelPlacementHund
            // 
            this.cbLabelPlacementHund.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem4.DataValue = "Inferior";
            valueListItem4.DisplayText = "Inferior";
            valueListItem5.DataValue = "Center";
            valueListItem5.DisplayText = "Center";
            valueListItem6.DataValue = "Superior";
            valueListItem6.DisplayText = "Superior";
            this.cbLabelPlacementHund.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem4,
            valueListItem5,
            valueListItem6});
            this.cbLabelPlacementHund.Location = new System.Drawing.Point(226, 13);
            this.cbLabelPlacementHund.Margin = new System.Windows.Forms.Padding(2);
            this.cbLabelPlacementHund.Name = "cbLabelPlacementHund";
            this.cbLabelPlacementHund.Size = new System.Drawing.Size(153, 21);
            this.cbLabelPlacementHund.TabIndex = 73;
            // 
            // frmHundeggerSettingsLabelView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(396, 439);
            this.Controls.Add(this.cbLabelPlacementHund);
            this.Controls.Add(this.cbDefaultLabelAlignmentHund);
            this.Controls.Add(this.spnOffsetMemberLabelsHundegger);
            this.Controls.Add(this.spnOffsetIntersectionLabelsHundegger);
            this.Controls.Add(this.spnOffsetHoleLabelsHundegger);
            this.Controls.Add(this.spnOffsetCartingLabelsHundegger);
            this.Controls.Add(this.spnOffsetAccessoryLabelsHundegger);
            this.Controls.Add(this.spnLabelRegionHeightHundegger);
            this.Controls.Add(this.spnLabelBottomSpacingHundegger);
            this.Controls.Add(this.spnLabelPaddingHundegger);
            this.Controls.Add(this.spnLabelHeightHundegger);
            this.Controls.Add(this.spnLabelAngleHundegger);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.ultraLabel11);
            this.Controls.Add(this.ultraLabel12);
            this.Controls.Add(this.ultraLabel10);
            this.Controls.Add(this.ultraLabel9);
            this.Controls.Add(this.ultraLabel8);
            this.Controls.Add(this.ultraLabel7);
            this.Controls.Add(this.ultraLabel6);
            this.Controls.Add(this.ultraLabel5);
            this.Controls.Add(this.ultraLabel4);
            this.Controls.Add(this.ultraLabel3);
            this.Controls.Add(this.ultraLabel1);
            this.Controls.Add(this.lblLocationLabel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmHundeggerSettingsLabelView";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Hundegger Settings";
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelAngleHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelHeightHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelPaddingHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelBottomSpacingHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnLabelRegionHeightHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetAccessoryLabelsHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetCartingLabelsHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetHoleLabelsHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetIntersectionLabelsHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnOffsetMemberLabelsHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDefaultLabelAlignmentHund)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLabelPlacementHund)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel ultraLabel10;
        private Infragistics.Win.Misc.UltraLabel ultraLabel9;
        private Infragistics.Win.Misc.UltraLabel ultraLabel8;
        private Infragistics.Win.Misc.UltraLabel ultraLabel7;
        private Infragistics.Win.Misc.UltraLabel ultraLabel6;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel lblLocationLabel;
        private Infragistics.Win.Misc.UltraLabel ultraLabel11;
        private Infragistics.Win.Misc.UltraLabel ultraLabel12;
        private Infragistics.Win.Misc.UltraButton btnCancel;
        private Infragistics.Win.Misc.UltraButton btnOK;
        [ConfigKey("HundeggerLAMLabelAngle")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnLabelAngleHundegger;
        [ConfigKey("HundeggerLAMLabelHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnLabelHeightHundegger;
        [ConfigKey("HundeggerLabelPadding")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnLabelPaddingHundegger;
        [ConfigKey("HundeggerLAMLabelRegionBottomSpacing")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnLabelBottomSpacingHundegger;
        [ConfigKey("HundeggerLAMLabelRegionHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnLabelRegionHeightHundegger;
        [ConfigKey("HundeggerOffsetAccLabel")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnOffsetAccessoryLabelsHundegger;
        [ConfigKey("HundeggerOffsetCartingLabel")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnOffsetCartingLabelsHundegger;
        [ConfigKey("HundeggerOffsetHoleLabel")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnOffsetHoleLabelsHundegger;
        [ConfigKey("HundeggerOffsetIntersectLabel")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnOffsetIntersectionLabelsHundegger;
        [ConfigKey("HundeggerOffsetMemberLabel")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnOffsetMemberLabelsHundegger;
        [ConfigKey("HundeggerLAMLabelAlignment")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbDefaultLabelAlignmentHund;
        [ConfigKey("HundeggerLAMLabelPlacement")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbLabelPlacementHund;
    }
}
