namespace MimeRia.Modules.WorkflowSetup
{
    partial class WorkflowSetup
    {
        private System.ComponentModel.IContainer components = null;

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

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.Label jobGroupLabel;
            System.Windows.Forms.Label jobTypeLabel;
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("WorkflowProcess", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Process");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WorkflowProcessID");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PredecessorIDs");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProcessDuration");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("StartingStatus");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EntityAction");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProcessGroup");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("SuccessorIDs");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("unboundStartingStatus", 0);
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("PredecessorIDs", 0);
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand3 = new Infragistics.Win.UltraWinGrid.UltraGridBand("SuccessorIDs", 0);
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(WorkflowSetup));
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.GradientEffect gradientEffect1 = new Infragistics.UltraChart.Resources.Appearance.GradientEffect();
            Infragistics.UltraChart.Resources.Appearance.GanttChartAppearance ganttChartAppearance1 = new Infragistics.UltraChart.Resources.Appearance.GanttChartAppearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement2 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement3 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.jobTypeNameLabel = new System.Windows.Forms.Label();
            this.workflowBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.jobGroupNameLabel = new System.Windows.Forms.Label();
            this.grdWorkflowProcessCollection = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.workflowProcessCollectionBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.workflowSetupToolStrip = new System.Windows.Forms.ToolStrip();
            this.workflowToolStripDropDownButton = new System.Windows.Forms.ToolStripDropDownButton();
            this.openToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.deleteProcessesButton = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.printToolStripDropDownButton = new System.Windows.Forms.ToolStripDropDownButton();
            this.tableToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.chartToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.bothToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.cancelButton = new System.Windows.Forms.Button();
            this.okButton = new System.Windows.Forms.Button();
            this.printPreviewDialog1 = new System.Windows.Forms.PrintPreviewDialog();
            this.downButton = new System.Windows.Forms.Button();
            this.upButton = new System.Windows.Forms.Button();
            this.workflowProcessesGanttChart = new Infragistics.Win.UltraWinChart.UltraChart();
            this.ganttDataSourceBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.ultraGridPrintDocument1 = new Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(this.components);
            jobGroupLabel = new System.Windows.Forms.Label();
            jobTypeLabel = new System.Windows.Forms.Label();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.workflowBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grdWorkflowProcessCollection)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.workflowProcessCollectionBindingSource)).BeginInit();
            this.workflowSetupToolStrip.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.workflowProcessesGanttChart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ganttDataSourceBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // jobGroupLabel
            // 
            jobGroupLabel.AutoSize = true;
            jobGroupLabel.Location = new System.Drawing.Point(6, 25);
            jobGroupLabel.Name = "jobGroupLabel";
            jobGroupLabel.Size = new System.Drawing.Size(59, 13);
            jobGroupLabel.TabIndex = 0;
            jobGroupLabel.Text = "Job Group:";
            // 
            // jobTypeLabel
            // 
            jobTypeLabel.AutoSize = true;
            jobTypeLabel.Location = new System.Drawing.Point(195, 25);
            jobTypeLabel.Name = "jobTypeLabel";
            jobTypeLabel.Size = new System.Drawing.Size(54, 13);
            jobTypeLabel.TabIndex = 2;
            jobTypeLabel.Text = "Job Type:";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(jobTypeLabel);
            this.groupBox1.Controls.Add(this.jobTypeNameLabel);
            this.groupBox1.Controls.Add(jobGroupLabel);
            this.groupBox1.Controls.Add(this.jobGroupNameLabel);
            this.groupBox1.Location = new System.Drawing.Point(12, 38);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(389, 57);
            this.groupBox1.TabIndex = 5;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Job Type Information";
            // 
            // jobTypeNameLabel
            // 
            this.jobTypeNameLabel.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.workflowBindingSource, "WorkflowJobType.JobTypeName", true));
            this.jobTypeNameLabel.Location = new System.Drawing.Point(255, 25);
            this.jobTypeNameLabel.Name = "jobTypeNameLabel";
            this.jobTypeNameLabel.Size = new System.Drawing.Size(131, 23);
            this.jobTypeNameLabel.TabIndex = 3;
            this.jobTypeNameLabel.Text = "jobTypeNameLabel";
            // 
            // workflowBindingSource
            // 
            this.workflowBindingSource.DataSource = typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Workflow);
            // 
            // jobGroupNameLabel
            // 
            this.jobGroupNameLabel.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.workflowBindingSource, "WorkflowJobGroup.JobGroupName", true));
            this.jobGroupNameLabel.Location = new System.Drawing.Point(71, 25);
            this.jobGroupNameLabel.Name = "jobGroupNameLabel";
            this.jobGroupNameLabel.Size = new System.Drawing.Size(131, 23);
            this.jobGroupNameLabel.TabIndex = 1;
            this.jobGroupNameLabel.Text = "jobGroupNameLabel";
            // 
            // grdWorkflowProcessCollection
            // 
            this.grdWorkflowProcessCollection.DataSource = this.workflowProcessCollectionBindingSource;
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.grdWorkflowProcessCollection.DisplayLayout.Appearance = appearance1;
            ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
            ultraGridColumn1.Header.VisiblePosition = 1;
            ultraGridColumn1.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(104, 16);
            ultraGridColumn1.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(103, 24);
            ultraGridColumn1.RowLayoutColumnInfo.OriginX = 3;
            ultraGridColumn1.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(103, 0);
            ultraGridColumn1.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(103, 24);
            ultraGridColumn1.RowLayoutColumnInfo.SpanX = 3;
            ultraGridColumn1.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn2.Header.VisiblePosition = 0;
            ultraGridColumn2.Hidden = true;
            ultraGridColumn2.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn2.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn2.RowLayoutColumnInfo.OriginX = 4;
            ultraGridColumn2.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(123, 16);
            ultraGridColumn2.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(122, 24);
            ultraGridColumn2.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn2.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn4.Header.Caption = "Duration";
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(125, 16);
            ultraGridColumn4.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(124, 24);
            ultraGridColumn4.RowLayoutColumnInfo.OriginX = 6;
            ultraGridColumn4.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn4.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(124, 0);
            ultraGridColumn4.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(124, 24);
            ultraGridColumn4.RowLayoutColumnInfo.SpanX = 3;
            ultraGridColumn4.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn5.Header.VisiblePosition = 4;
            ultraGridColumn5.Hidden = true;
            ultraGridColumn5.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn5.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn5.RowLayoutColumnInfo.OriginX = 9;
            ultraGridColumn5.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(137, 0);
            ultraGridColumn5.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(137, 24);
            ultraGridColumn5.RowLayoutColumnInfo.SpanX = 3;
            ultraGridColumn5.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn6.Header.VisiblePosition = 5;
            ultraGridColumn6.Hidden = true;
            ultraGridColumn6.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn6.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(84, 16);
            ultraGridColumn6.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(83, 24);
            ultraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
            ultraGridColumn7.Header.Caption = "Process Group";
            ultraGridColumn7.Header.VisiblePosition = 6;
            ultraGridColumn7.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(149, 16);
            ultraGridColumn7.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(148, 24);
            ultraGridColumn7.RowLayoutColumnInfo.OriginX = 0;
            ultraGridColumn7.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(131, 0);
            ultraGridColumn7.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(149, 24);
            ultraGridColumn7.RowLayoutColumnInfo.SpanX = 3;
            ultraGridColumn7.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn8.Header.VisiblePosition = 7;
            ultraGridColumn9.DataType = typeof(object);
            ultraGridColumn9.Header.Caption = "Starting Status";
            ultraGridColumn9.Header.VisiblePosition = 8;
            ultraGridColumn9.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(140, 16);
            ultraGridColumn9.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(139, 24);
            ultraGridColumn9.RowLayoutColumnInfo.OriginX = 9;
            ultraGridColumn9.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(139, 16);
            ultraGridColumn9.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(138, 24);
            ultraGridColumn9.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn9.RowLayoutColumnInfo.SpanY = 2;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7,
            ultraGridColumn8,
            ultraGridColumn9});
            ultraGridBand1.UseRowLayout = true;
            ultraGridBand2.Hidden = true;
            ultraGridBand3.Hidden = true;
            this.grdWorkflowProcessCollection.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.grdWorkflowProcessCollection.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.grdWorkflowProcessCollection.DisplayLayout.BandsSerializer.Add(ultraGridBand3);
            this.grdWorkflowProcessCollection.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.grdWorkflowProcessCollection.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance2.BorderColor = System.Drawing.SystemColors.Window;
            this.grdWorkflowProcessCollection.DisplayLayout.GroupByBox.Appearance = appearance2;
            appearance3.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdWorkflowProcessCollection.DisplayLayout.GroupByBox.BandLabelAppearance = appearance3;
            this.grdWorkflowProcessCollection.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.grdWorkflowProcessCollection.DisplayLayout.GroupByBox.Hidden = true;
            appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance4.BackColor2 = System.Drawing.SystemColors.Control;
            appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance4.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdWorkflowProcessCollection.DisplayLayout.GroupByBox.PromptAppearance = appearance4;
            this.grdWorkflowProcessCollection.DisplayLayout.MaxColScrollRegions = 1;
            this.grdWorkflowProcessCollection.DisplayLayout.MaxRowScrollRegions = 1;
            appearance5.BackColor = System.Drawing.SystemColors.Window;
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.ActiveCellAppearance = appearance5;
            appearance6.BackColor = System.Drawing.Color.White;
            appearance6.ForeColor = System.Drawing.Color.Black;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.ActiveRowAppearance = appearance6;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance7.BackColor = System.Drawing.SystemColors.Window;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.CardAreaAppearance = appearance7;
            appearance8.BorderColor = System.Drawing.Color.Silver;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.CellAppearance = appearance8;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.CellPadding = 0;
            appearance9.BackColor = System.Drawing.SystemColors.Control;
            appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance9.BorderColor = System.Drawing.SystemColors.Window;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.GroupByRowAppearance = appearance9;
            appearance10.TextHAlignAsString = "Left";
            this.grdWorkflowProcessCollection.DisplayLayout.Override.HeaderAppearance = appearance10;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance11.BackColor = System.Drawing.SystemColors.Window;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.RowAppearance = appearance11;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.True;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.SingleAutoDrag;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None;
            appearance12.BackColor = System.Drawing.SystemColors.ControlLight;
            this.grdWorkflowProcessCollection.DisplayLayout.Override.TemplateAddRowAppearance = appearance12;
            this.grdWorkflowProcessCollection.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.grdWorkflowProcessCollection.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.grdWorkflowProcessCollection.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.grdWorkflowProcessCollection.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grdWorkflowProcessCollection.Location = new System.Drawing.Point(12, 101);
            this.grdWorkflowProcessCollection.Name = "grdWorkflowProcessCollection";
            this.grdWorkflowProcessCollection.Size = new System.Drawing.Size(559, 184);
            this.grdWorkflowProcessCollection.TabIndex = 6;
            this.grdWorkflowProcessCollection.Text = "ultraGrid1";
            this.grdWorkflowProcessCollection.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.grdWorkflowProcessCollection_InitializeRow);
            this.grdWorkflowProcessCollection.InitializeTemplateAddRow += new Infragistics.Win.UltraWinGrid.InitializeTemplateAddRowEventHandler(this.grdWorkflowProcessCollection_InitializeTemplateAddRow);
            this.grdWorkflowProcessCollection.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.grdWorkflowProcessCollection_AfterSelectChange);
            this.grdWorkflowProcessCollection.CellListSelect += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.grdWorkflowProcessCollection_CellListSelect);
            this.grdWorkflowProcessCollection.KeyDown += new System.Windows.Forms.KeyEventHandler(this.grdWorkflowProcessCollection_KeyDown);
            this.grdWorkflowProcessCollection.AfterCellUpdate += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.grdWorkflowProcessCollection_AfterCellUpdate);
            // 
            // workflowProcessCollectionBindingSource
            // 
            this.workflowProcessCollectionBindingSource.DataMember = "WorkflowProcessCollection";
            this.workflowProcessCollectionBindingSource.DataSource = this.workflowBindingSource;
            this.workflowProcessCollectionBindingSource.BindingComplete += new System.Windows.Forms.BindingCompleteEventHandler(this.workflowProcessCollectionBindingSource_BindingComplete);
            this.workflowProcessCollectionBindingSource.DataSourceChanged += new System.EventHandler(this.workflowProcessCollectionBindingSource_DataSourceChanged);
            // 
            // workflowSetupToolStrip
            // 
            this.workflowSetupToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.workflowToolStripDropDownButton,
            this.toolStripSeparator2,
            this.deleteProcessesButton,
            this.toolStripSeparator1,
            this.printToolStripDropDownButton});
            this.workflowSetupToolStrip.Location = new System.Drawing.Point(0, 0);
            this.workflowSetupToolStrip.Name = "workflowSetupToolStrip";
            this.workflowSetupToolStrip.Size = new System.Drawing.Size(624, 25);
            this.workflowSetupToolStrip.TabIndex = 7;
            this.workflowSetupToolStrip.Text = "toolStrip1";
            // 
            // workflowToolStripDropDownButton
            // 
            this.workflowToolStripDropDownButton.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.openToolStripMenuItem});
            this.workflowToolStripDropDownButton.Image = Properties.Resources.Relationship;
            this.workflowToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.workflowToolStripDropDownButton.Name = "workflowToolStripDropDownButton";
            this.workflowToolStripDropDownButton.Size = new System.Drawing.Size(81, 22);
            this.workflowToolStripDropDownButton.Text = "Workflow";
            // 
            // openToolStripMenuItem
            // 
            this.openToolStripMenuItem.Name = "openToolStripMenuItem";
            this.openToolStripMenuItem.Size = new System.Drawing.Size(111, 22);
            this.openToolStripMenuItem.Text = "Open";
            this.openToolStripMenuItem.Click += new System.EventHandler(this.openToolStripMenuItem_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new System.Drawing.Size(6, 25);
            // 
            // deleteProcessesButton
            // 
            this.deleteProcessesButton.Image = Properties.Resources.Process_remove;
            this.deleteProcessesButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.deleteProcessesButton.Name = "deleteProcessesButton";
            this.deleteProcessesButton.Size = new System.Drawing.Size(117, 22);
            this.deleteProcessesButton.Text = "Delete Process(es)";
            this.deleteProcessesButton.Click += new System.EventHandler(this.deleteProcessesButton_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 25);
            // 
            // printToolStripDropDownButton
            // 
            this.printToolStripDropDownButton.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tableToolStripMenuItem,
            this.chartToolStripMenuItem,
            this.bothToolStripMenuItem});
            this.printToolStripDropDownButton.Image = Properties.Resources.Print;
            this.printToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.printToolStripDropDownButton.Name = "printToolStripDropDownButton";
            this.printToolStripDropDownButton.Size = new System.Drawing.Size(58, 22);
            this.printToolStripDropDownButton.Text = "Print";
            // 
            // tableToolStripMenuItem
            // 
            this.tableToolStripMenuItem.Name = "tableToolStripMenuItem";
            this.tableToolStripMenuItem.Size = new System.Drawing.Size(112, 22);
            this.tableToolStripMenuItem.Text = "Table";
            this.tableToolStripMenuItem.Click += new System.EventHandler(this.tableToolStripMenuItem_Click);
            // 
            // chartToolStripMenuItem
            // 
            this.chartToolStripMenuItem.Name = "chartToolStripMenuItem";
            this.chartToolStripMenuItem.Size = new System.Drawing.Size(112, 22);
            this.chartToolStripMenuItem.Text = "Chart";
            this.chartToolStripMenuItem.Click += new System.EventHandler(this.chartToolStripMenuItem_Click);
            // 
            // bothToolStripMenuItem
            // 
            this.bothToolStripMenuItem.Name = "bothToolStripMenuItem";
            this.bothToolStripMenuItem.Size = new System.Drawing.Size(112, 22);
            this.bothToolStripMenuItem.Text = "Both";
            this.bothToolStripMenuItem.Click += new System.EventHandler(this.bothToolStripMenuItem_Click);
            // 
            // cancelButton
            // 
            this.cancelButton.Location = new System.Drawing.Point(536, 601);
            this.cancelButton.Name = "cancelButton";
            this.cancelButton.Size = new System.Drawing.Size(75, 23);
            this.cancelButton.TabIndex = 8;
            this.cancelButton.Text = "Cancel";
            this.cancelButton.UseVisualStyleBackColor = true;
            this.cancelButton.Click += new System.EventHandler(this.cancelButton_Click);
            // 
            // okButton
            // 
            this.okButton.Location = new System.Drawing.Point(455, 601);
            this.okButton.Name = "okButton";
            this.okButton.Size = new System.Drawing.Size(75, 23);
            this.okButton.TabIndex = 9;
            this.okButton.Text = "OK";
            this.okButton.UseVisualStyleBackColor = true;
            this.okButton.Click += new System.EventHandler(this.okButton_Click);
            // 
            // printPreviewDialog1
            // 
            this.printPreviewDialog1.AutoScrollMargin = new System.Drawing.Size(0, 0);
            this.printPreviewDialog1.AutoScrollMinSize = new System.Drawing.Size(0, 0);
            this.printPreviewDialog1.ClientSize = new System.Drawing.Size(400, 300);
            this.printPreviewDialog1.Enabled = true;
            this.printPreviewDialog1.Icon = ((System.Drawing.Icon)(resources.GetObject("printPreviewDialog1.Icon")));
            this.printPreviewDialog1.Name = "printPreviewDialog1";
            this.printPreviewDialog1.Visible = false;
            // 
            // downButton
            // 
            this.downButton.Image = ((System.Drawing.Image)(resources.GetObject("downButton.Image")));
            this.downButton.Location = new System.Drawing.Point(579, 186);
            this.downButton.Name = "downButton";
            this.downButton.Size = new System.Drawing.Size(32, 33);
            this.downButton.TabIndex = 11;
            this.downButton.UseVisualStyleBackColor = true;
            this.downButton.Click += new System.EventHandler(this.downButton_Click);
            // 
            // upButton
            // 
            this.upButton.Image = ((System.Drawing.Image)(resources.GetObject("upButton.Image")));
            this.upButton.Location = new System.Drawing.Point(580, 137);
            this.upButton.Name = "upButton";
            this.upButton.Size = new System.Drawing.Size(32, 33);
            this.upButton.TabIndex = 10;
            this.upButton.UseVisualStyleBackColor = true;
            this.upButton.Click += new System.EventHandler(this.upButton_Click);
            // 
            // workflowProcessesGanttChart
            // 
            this.workflowProcessesGanttChart.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.GanttChart;
            this.workflowProcessesGanttChart.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.workflowProcessesGanttChart.Axis.PE = paintElement1;
            this.workflowProcessesGanttChart.Axis.X.Extent = 67;
            this.workflowProcessesGanttChart.Axis.X.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray;
            this.workflowProcessesGanttChart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.workflowProcessesGanttChart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL:dd>";
            this.workflowProcessesGanttChart.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.workflowProcessesGanttChart.Axis.X.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.workflowProcessesGanttChart.Axis.X.Labels.SeriesLabels.FormatString = "";
            this.workflowProcessesGanttChart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.workflowProcessesGanttChart.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.workflowProcessesGanttChart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.X.LineThickness = 1;
            this.workflowProcessesGanttChart.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.workflowProcessesGanttChart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.X.MajorGridLines.Visible = true;
            this.workflowProcessesGanttChart.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.workflowProcessesGanttChart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.X.MinorGridLines.Visible = false;
            this.workflowProcessesGanttChart.Axis.X.RangeMin = 30;
            this.workflowProcessesGanttChart.Axis.X.TickmarkInterval = 1;
            this.workflowProcessesGanttChart.Axis.X.TickmarkIntervalType = Infragistics.UltraChart.Shared.Styles.AxisIntervalType.Weeks;
            this.workflowProcessesGanttChart.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.DataInterval;
            this.workflowProcessesGanttChart.Axis.X.Visible = true;
            this.workflowProcessesGanttChart.Axis.X2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray;
            this.workflowProcessesGanttChart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.workflowProcessesGanttChart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL:MM-dd-yy>";
            this.workflowProcessesGanttChart.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.workflowProcessesGanttChart.Axis.X2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.workflowProcessesGanttChart.Axis.X2.Labels.SeriesLabels.FormatString = "";
            this.workflowProcessesGanttChart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.workflowProcessesGanttChart.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.workflowProcessesGanttChart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.X2.Labels.Visible = false;
            this.workflowProcessesGanttChart.Axis.X2.LineThickness = 1;
            this.workflowProcessesGanttChart.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.workflowProcessesGanttChart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.X2.MajorGridLines.Visible = true;
            this.workflowProcessesGanttChart.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.workflowProcessesGanttChart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.X2.MinorGridLines.Visible = false;
            this.workflowProcessesGanttChart.Axis.X2.TickmarkInterval = 50;
            this.workflowProcessesGanttChart.Axis.X2.TickmarkIntervalType = Infragistics.UltraChart.Shared.Styles.AxisIntervalType.Days;
            this.workflowProcessesGanttChart.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.workflowProcessesGanttChart.Axis.X2.Visible = false;
            this.workflowProcessesGanttChart.Axis.Y.Extent = 20;
            this.workflowProcessesGanttChart.Axis.Y.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray;
            this.workflowProcessesGanttChart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Y.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.workflowProcessesGanttChart.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.workflowProcessesGanttChart.Axis.Y.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.workflowProcessesGanttChart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.workflowProcessesGanttChart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Y.Labels.SeriesLabels.Visible = false;
            this.workflowProcessesGanttChart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Y.LineThickness = 1;
            this.workflowProcessesGanttChart.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.workflowProcessesGanttChart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.Y.MajorGridLines.Visible = true;
            this.workflowProcessesGanttChart.Axis.Y.Margin.Far.Value = 100;
            this.workflowProcessesGanttChart.Axis.Y.Margin.Near.Value = 98.52941176470588;
            this.workflowProcessesGanttChart.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.workflowProcessesGanttChart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.Y.MinorGridLines.Visible = false;
            this.workflowProcessesGanttChart.Axis.Y.TickmarkInterval = 2;
            this.workflowProcessesGanttChart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.workflowProcessesGanttChart.Axis.Y.Visible = true;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.workflowProcessesGanttChart.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Y2.Labels.Visible = false;
            this.workflowProcessesGanttChart.Axis.Y2.LineThickness = 1;
            this.workflowProcessesGanttChart.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.workflowProcessesGanttChart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.Y2.MajorGridLines.Visible = true;
            this.workflowProcessesGanttChart.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.workflowProcessesGanttChart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.Y2.MinorGridLines.Visible = false;
            this.workflowProcessesGanttChart.Axis.Y2.TickmarkInterval = 2;
            this.workflowProcessesGanttChart.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.workflowProcessesGanttChart.Axis.Y2.Visible = false;
            this.workflowProcessesGanttChart.Axis.Z.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray;
            this.workflowProcessesGanttChart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.workflowProcessesGanttChart.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.workflowProcessesGanttChart.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.workflowProcessesGanttChart.Axis.Z.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.workflowProcessesGanttChart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.workflowProcessesGanttChart.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.workflowProcessesGanttChart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Z.Labels.Visible = false;
            this.workflowProcessesGanttChart.Axis.Z.LineThickness = 1;
            this.workflowProcessesGanttChart.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.workflowProcessesGanttChart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.Z.MajorGridLines.Visible = true;
            this.workflowProcessesGanttChart.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.workflowProcessesGanttChart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.Z.MinorGridLines.Visible = false;
            this.workflowProcessesGanttChart.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.workflowProcessesGanttChart.Axis.Z.Visible = false;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.ItemFormatString = "";
            this.workflowProcessesGanttChart.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.workflowProcessesGanttChart.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.workflowProcessesGanttChart.Axis.Z2.Labels.Visible = false;
            this.workflowProcessesGanttChart.Axis.Z2.LineThickness = 1;
            this.workflowProcessesGanttChart.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.workflowProcessesGanttChart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.Z2.MajorGridLines.Visible = true;
            this.workflowProcessesGanttChart.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.workflowProcessesGanttChart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.workflowProcessesGanttChart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.workflowProcessesGanttChart.Axis.Z2.MinorGridLines.Visible = false;
            this.workflowProcessesGanttChart.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.workflowProcessesGanttChart.Axis.Z2.Visible = false;
            this.workflowProcessesGanttChart.ColorModel.AlphaLevel = ((byte)(150));
            this.workflowProcessesGanttChart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            this.workflowProcessesGanttChart.Data.UseRowLabelsColumn = true;
            this.workflowProcessesGanttChart.Data.ZeroAligned = true;
            this.workflowProcessesGanttChart.Effects.Effects.Add(gradientEffect1);
            this.workflowProcessesGanttChart.EmptyChartText = "No data available to display.";
            paintElement2.Fill = System.Drawing.Color.Yellow;
            ganttChartAppearance1.CompletePercentagesPE = paintElement2;
            paintElement3.Fill = System.Drawing.Color.White;
            ganttChartAppearance1.EmptyPercentagesPE = paintElement3;
            ganttChartAppearance1.LinkLineStyle.EndStyle = Infragistics.UltraChart.Shared.Styles.LineCapStyle.ArrowAnchor;
            ganttChartAppearance1.OwnersLabelStyle.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.8F);
            ganttChartAppearance1.ShowOwners = true;
            this.workflowProcessesGanttChart.GanttChart = ganttChartAppearance1;
            this.workflowProcessesGanttChart.Location = new System.Drawing.Point(12, 303);
            this.workflowProcessesGanttChart.Name = "workflowProcessesGanttChart";
            this.workflowProcessesGanttChart.Size = new System.Drawing.Size(600, 280);
            this.workflowProcessesGanttChart.TabIndex = 12;
            this.workflowProcessesGanttChart.Tooltips.Display = Infragistics.UltraChart.Shared.Styles.TooltipDisplay.Never;
            this.workflowProcessesGanttChart.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray;
            this.workflowProcessesGanttChart.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray;
            this.workflowProcessesGanttChart.InvalidDataReceived += new Infragistics.UltraChart.Shared.Events.ChartDataInvalidEventHandler(this.workflowProcessesGanttChart_InvalidDataReceived);
            // 
            // ganttDataSourceBindingSource
            // 
            this.ganttDataSourceBindingSource.DataSource = typeof(Infragistics.UltraChart.Data.GanttDataSource);
            // 
            // WorkflowSetup
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(624, 636);
            this.Controls.Add(this.downButton);
            this.Controls.Add(this.upButton);
            this.Controls.Add(this.workflowProcessesGanttChart);
            this.Controls.Add(this.workflowSetupToolStrip);
            this.Controls.Add(this.grdWorkflowProcessCollection);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.cancelButton);
            this.Controls.Add(this.okButton);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(632, 670);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(632, 670);
            this.Name = "WorkflowSetup";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Workflow Setup for [JobType]";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.WorkflowSetup_FormClosing);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.workflowBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grdWorkflowProcessCollection)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.workflowProcessCollectionBindingSource)).EndInit();
            this.workflowSetupToolStrip.ResumeLayout(false);
            this.workflowSetupToolStrip.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.workflowProcessesGanttChart)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ganttDataSourceBindingSource)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.BindingSource workflowBindingSource;
        private System.Windows.Forms.BindingSource workflowProcessCollectionBindingSource;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label jobTypeNameLabel;
        private System.Windows.Forms.Label jobGroupNameLabel;
        private Infragistics.Win.UltraWinGrid.UltraGrid grdWorkflowProcessCollection;
        private System.Windows.Forms.ToolStrip workflowSetupToolStrip;
        private System.Windows.Forms.Button cancelButton;
        private System.Windows.Forms.Button okButton;
        private System.Windows.Forms.ToolStripDropDownButton workflowToolStripDropDownButton;
        private System.Windows.Forms.ToolStripMenuItem openToolStripMenuItem;
        private System.Windows.Forms.ToolStripButton deleteProcessesButton;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripDropDownButton printToolStripDropDownButton;
        private System.Windows.Forms.ToolStripMenuItem tableToolStripMenuItem;
        private System.Windows.Forms.Button upButton;
        private System.Windows.Forms.Button downButton;
        private System.Windows.Forms.BindingSource ganttDataSourceBindingSource;
        private Infragistics.Win.UltraWinChart.UltraChart workflowProcessesGanttChart;
        private System.Windows.Forms.ToolStripMenuItem chartToolStripMenuItem;
        private System.Windows.Forms.PrintPreviewDialog printPreviewDialog1;
        private System.Windows.Forms.ToolStripMenuItem bothToolStripMenuItem;
        private Infragistics.Win.UltraWinGrid.UltraGridPrintDocument ultraGridPrintDocument1;
    }
}
