namespace MimeRia.Modules.Design
{
    partial class SplitItemView
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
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

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Label");
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Qty");
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CopyOperations");
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ID");
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.SummarySettings summarySettings1 = new Infragistics.Win.UltraWinGrid.SummarySettings("TotalQty", Infragistics.Win.UltraWinGrid.SummaryType.Sum, (string)null, "Qty", 1, true, "Band 0", 0, Infragistics.Win.UltraWinGrid.SummaryPosition.Right, "Qty", 1, true);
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
            this.lblOriginalItemLabel = new Infragistics.Win.Misc.UltraLabel();
            this.lblItemLabel = new Infragistics.Win.Misc.UltraLabel();
            this.lblOriginalQty = new Infragistics.Win.Misc.UltraLabel();
            this.lblQty = new Infragistics.Win.Misc.UltraLabel();
            this.btnSplitSelectedLineItem = new Infragistics.Win.Misc.UltraButton();
            this.lblSplitCount = new Infragistics.Win.Misc.UltraLabel();
            this.txtSplitCount = new System.Windows.Forms.TextBox();
            this.grdSplits = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.BtnOK = new Infragistics.Win.Misc.UltraButton();
            this.BtnCancel = new Infragistics.Win.Misc.UltraButton();
            this.chkCopyOperations = new System.Windows.Forms.CheckBox();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.ultraGroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.grdSplits)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).BeginInit();
            this.ultraGroupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblOriginalItemLabel
            // 
            appearance1.TextHAlignAsString = "Right";
            appearance1.TextVAlignAsString = "Middle";
            this.lblOriginalItemLabel.Appearance = appearance1;
            this.lblOriginalItemLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.lblOriginalItemLabel.Location = new System.Drawing.Point(10, 15);
            this.lblOriginalItemLabel.Name = "lblOriginalItemLabel";
            this.lblOriginalItemLabel.Size = new System.Drawing.Size(64, 23);
            this.lblOriginalItemLabel.TabIndex = 0;
            this.lblOriginalItemLabel.Text = "Plot Label :";
            // 
            // lblItemLabel
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblItemLabel.Appearance = appearance2;
            this.lblItemLabel.Location = new System.Drawing.Point(78, 15);
            this.lblItemLabel.Name = "lblItemLabel";
            this.lblItemLabel.Size = new System.Drawing.Size(173, 23);
            this.lblItemLabel.TabIndex = 0;
            this.lblItemLabel.Text = "[item label]";
            // 
            // lblOriginalQty
            // 
            appearance3.TextHAlignAsString = "Right";
            appearance3.TextVAlignAsString = "Middle";
            this.lblOriginalQty.Appearance = appearance3;
            this.lblOriginalQty.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.lblOriginalQty.Location = new System.Drawing.Point(255, 15);
            this.lblOriginalQty.Name = "lblOriginalQty";
            this.lblOriginalQty.Size = new System.Drawing.Size(56, 23);
            this.lblOriginalQty.TabIndex = 0;
            this.lblOriginalQty.Text = "Quantity :";
            // 
            // lblQty
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.lblQty.Appearance = appearance4;
            this.lblQty.Location = new System.Drawing.Point(311, 16);
            this.lblQty.Name = "lblQty";
            this.lblQty.Size = new System.Drawing.Size(24, 23);
            this.lblQty.TabIndex = 0;
            this.lblQty.Text = "5";
            // 
            // btnSplitSelectedLineItem
            // 
            this.btnSplitSelectedLineItem.Location = new System.Drawing.Point(259, 19);
            this.btnSplitSelectedLineItem.Name = "btnSplitSelectedLineItem";
            this.btnSplitSelectedLineItem.Size = new System.Drawing.Size(139, 23);
            this.btnSplitSelectedLineItem.TabIndex = 3;
            this.btnSplitSelectedLineItem.Text = "Split Selected Item";
            this.btnSplitSelectedLineItem.Click += new System.EventHandler(this.btnSplitSelectedLineItem_Click);
            // 
            // lblSplitCount
            // 
            appearance5.TextHAlignAsString = "Right";
            appearance5.TextVAlignAsString = "Middle";
            this.lblSplitCount.Appearance = appearance5;
            this.lblSplitCount.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSplitCount.Location = new System.Drawing.Point(4, 19);
            this.lblSplitCount.Name = "lblSplitCount";
            this.lblSplitCount.Size = new System.Drawing.Size(70, 23);
            this.lblSplitCount.TabIndex = 0;
            this.lblSplitCount.Text = "Split Count :";
            // 
            // txtSplitCount
            // 
            this.txtSplitCount.Location = new System.Drawing.Point(80, 21);
            this.txtSplitCount.Name = "txtSplitCount";
            this.txtSplitCount.Size = new System.Drawing.Size(26, 20);
            this.txtSplitCount.TabIndex = 1;
            this.txtSplitCount.Text = "2";
            // 
            // grdSplits
            // 
            appearance6.BackColor = System.Drawing.SystemColors.Window;
            appearance6.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.grdSplits.DisplayLayout.Appearance = appearance6;
            this.grdSplits.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            appearance7.TextHAlignAsString = "Center";
            appearance7.TextVAlignAsString = "Middle";
            ultraGridColumn1.Header.Appearance = appearance7;
            ultraGridColumn1.Header.Caption = "Plot Label";
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.Width = 115;
            appearance8.TextHAlignAsString = "Center";
            appearance8.TextVAlignAsString = "Middle";
            ultraGridColumn2.Header.Appearance = appearance8;
            ultraGridColumn2.Header.Caption = "Quantity";
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.Width = 122;
            ultraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
            appearance9.TextHAlignAsString = "Center";
            appearance9.TextVAlignAsString = "Middle";
            ultraGridColumn3.Header.Appearance = appearance9;
            ultraGridColumn3.Header.Caption = "Contains Operations";
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn3.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
            ultraGridColumn3.Width = 148;
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.Hidden = true;
            ultraGridColumn4.Width = 83;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4});
            ultraGridBand1.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            ultraGridBand1.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            appearance10.BorderColor = System.Drawing.SystemColors.InactiveBorder;
            ultraGridBand1.Override.SummaryFooterAppearance = appearance10;
            ultraGridBand1.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance11.BorderColor = System.Drawing.SystemColors.InactiveBorder;
            summarySettings1.Appearance = appearance11;
            summarySettings1.DisplayFormat = "Total Quantity : {0}";
            summarySettings1.GroupBySummaryValueAppearance = appearance12;
            ultraGridBand1.Summaries.AddRange(new Infragistics.Win.UltraWinGrid.SummarySettings[] {
            summarySettings1});
            ultraGridBand1.SummaryFooterCaption = " ";
            this.grdSplits.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.grdSplits.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.grdSplits.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance13.BorderColor = System.Drawing.SystemColors.Window;
            this.grdSplits.DisplayLayout.GroupByBox.Appearance = appearance13;
            appearance14.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdSplits.DisplayLayout.GroupByBox.BandLabelAppearance = appearance14;
            this.grdSplits.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance15.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance15.BackColor2 = System.Drawing.SystemColors.Control;
            appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance15.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdSplits.DisplayLayout.GroupByBox.PromptAppearance = appearance15;
            this.grdSplits.DisplayLayout.MaxColScrollRegions = 1;
            this.grdSplits.DisplayLayout.MaxRowScrollRegions = 1;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            this.grdSplits.DisplayLayout.Override.CardAreaAppearance = appearance16;
            appearance17.BorderColor = System.Drawing.Color.Silver;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.grdSplits.DisplayLayout.Override.CellAppearance = appearance17;
            this.grdSplits.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.grdSplits.DisplayLayout.Override.CellPadding = 0;
            appearance18.BackColor = System.Drawing.SystemColors.Control;
            appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance18.BorderColor = System.Drawing.SystemColors.Window;
            this.grdSplits.DisplayLayout.Override.GroupByRowAppearance = appearance18;
            appearance19.TextHAlignAsString = "Left";
            this.grdSplits.DisplayLayout.Override.HeaderAppearance = appearance19;
            this.grdSplits.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.grdSplits.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance20.BackColor = System.Drawing.SystemColors.Window;
            appearance20.BorderColor = System.Drawing.Color.Silver;
            this.grdSplits.DisplayLayout.Override.RowAppearance = appearance20;
            this.grdSplits.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.True;
            appearance21.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance21.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdSplits.DisplayLayout.Override.SelectedRowAppearance = appearance21;
            this.grdSplits.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.grdSplits.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            this.grdSplits.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.InGroupByRows;
            appearance22.BackColor = System.Drawing.SystemColors.ControlLight;
            this.grdSplits.DisplayLayout.Override.TemplateAddRowAppearance = appearance22;
            this.grdSplits.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.grdSplits.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.grdSplits.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.grdSplits.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grdSplits.Location = new System.Drawing.Point(9, 109);
            this.grdSplits.Name = "grdSplits";
            this.grdSplits.Size = new System.Drawing.Size(406, 205);
            this.grdSplits.TabIndex = 4;
            this.grdSplits.Text = "ultraGrid1";
            this.grdSplits.BeforeCellUpdate += new Infragistics.Win.UltraWinGrid.BeforeCellUpdateEventHandler(this.grdSplits_BeforeCellUpdate);
            this.grdSplits.BeforeCellDeactivate += new System.ComponentModel.CancelEventHandler(this.grdSplits_BeforeCellDeactivate);
            // 
            // BtnOK
            // 
            this.BtnOK.Location = new System.Drawing.Point(259, 320);
            this.BtnOK.Name = "BtnOK";
            this.BtnOK.Size = new System.Drawing.Size(75, 23);
            this.BtnOK.TabIndex = 5;
            this.BtnOK.Text = "OK";
            this.BtnOK.Click += new System.EventHandler(this.BtnOK_Click);
            // 
            // BtnCancel
            // 
            this.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.BtnCancel.Location = new System.Drawing.Point(340, 320);
            this.BtnCancel.Name = "BtnCancel";
            this.BtnCancel.Size = new System.Drawing.Size(75, 23);
            this.BtnCancel.TabIndex = 6;
            this.BtnCancel.Text = "Cancel";
            // 
            // chkCopyOperations
            // 
            this.chkCopyOperations.AutoSize = true;
            this.chkCopyOperations.Checked = true;
            this.chkCopyOperations.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkCopyOperations.Location = new System.Drawing.Point(142, 23);
            this.chkCopyOperations.Name = "chkCopyOperations";
            this.chkCopyOperations.Size = new System.Drawing.Size(104, 17);
            this.chkCopyOperations.TabIndex = 2;
            this.chkCopyOperations.Text = "Copy Operations";
            this.chkCopyOperations.UseVisualStyleBackColor = true;
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.chkCopyOperations);
            this.ultraGroupBox1.Controls.Add(this.lblSplitCount);
            this.ultraGroupBox1.Controls.Add(this.btnSplitSelectedLineItem);
            this.ultraGroupBox1.Controls.Add(this.txtSplitCount);
            appearance23.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.ultraGroupBox1.HeaderAppearance = appearance23;
            this.ultraGroupBox1.Location = new System.Drawing.Point(9, 52);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(406, 51);
            this.ultraGroupBox1.TabIndex = 9;
            this.ultraGroupBox1.Text = "Split Options";
            // 
            // ultraGroupBox2
            // 
            this.ultraGroupBox2.Controls.Add(this.lblOriginalItemLabel);
            this.ultraGroupBox2.Controls.Add(this.lblItemLabel);
            this.ultraGroupBox2.Controls.Add(this.lblQty);
            this.ultraGroupBox2.Controls.Add(this.lblOriginalQty);
            appearance24.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.ultraGroupBox2.HeaderAppearance = appearance24;
            this.ultraGroupBox2.Location = new System.Drawing.Point(9, 4);
            this.ultraGroupBox2.Name = "ultraGroupBox2";
            this.ultraGroupBox2.Size = new System.Drawing.Size(406, 43);
            this.ultraGroupBox2.TabIndex = 10;
            this.ultraGroupBox2.Text = "Original Item";
            // 
            // SplitItemView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.BtnCancel;
            this.ClientSize = new System.Drawing.Size(423, 352);
            this.Controls.Add(this.ultraGroupBox2);
            this.Controls.Add(this.ultraGroupBox1);
            this.Controls.Add(this.BtnCancel);
            this.Controls.Add(this.BtnOK);
            this.Controls.Add(this.grdSplits);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "SplitItemView";
            this.Padding = new System.Windows.Forms.Padding(5);
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Split Material List Item";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.SplitItemView_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.grdSplits)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).EndInit();
            this.ultraGroupBox2.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblOriginalItemLabel;
        private Infragistics.Win.Misc.UltraLabel lblItemLabel;
        private Infragistics.Win.Misc.UltraLabel lblOriginalQty;
        private Infragistics.Win.Misc.UltraLabel lblQty;
        private Infragistics.Win.Misc.UltraButton btnSplitSelectedLineItem;
        private Infragistics.Win.Misc.UltraLabel lblSplitCount;
        private System.Windows.Forms.TextBox txtSplitCount;
        private Infragistics.Win.UltraWinGrid.UltraGrid grdSplits;
        private Infragistics.Win.Misc.UltraButton BtnOK;
        private Infragistics.Win.Misc.UltraButton BtnCancel;
        private System.Windows.Forms.CheckBox chkCopyOperations;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox2;
    }
}
