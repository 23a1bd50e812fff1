using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Modules.Jobs
{
    partial class JobDetailSpace
    {
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraLabel Header;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.GroupBox gBxPropertiesDisplay;
        private System.Windows.Forms.Panel SitePanel;
        [EntityMapper("Notes")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSiteNotes;
        private Infragistics.Win.Misc.UltraLabel lblSiteNotes;
        private Infragistics.Win.Misc.UltraLabel SiteName;
        [EntityMapper("SiteName")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSiteName;
        private System.Windows.Forms.Panel ProjectPanel;
        private Infragistics.Win.Misc.UltraLabel Project;
        [EntityMapper("ProjectName")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtProjectName;
        private System.Windows.Forms.Panel GroupPanel;
        [EntityMapper("ProjectGroupingName")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtProjectGroup;
        private Infragistics.Win.Misc.UltraLabel GroupName;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl tabControlJobs;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl5;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl6;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl7;
        private JobProperties jobProperties1;
        private SiteDetailGridView siteDetailGridView1;
        private JobDetailGridView jobDetailGridView1;
        private MaterialsListGridView materialsListGridView1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl8;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl9;
        [EntityMapper("Notes")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtprojectNotes;
        private Infragistics.Win.Misc.UltraLabel lblProjectNotes;
        private System.Windows.Forms.Panel ProductPanel;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtProductName;
        private Infragistics.Win.Misc.UltraLabel lblProductName;
        [EntityMapper("OutfeedOptimization")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbOutfeedOpt;
        private Infragistics.Win.Misc.UltraLabel lblOutfeedOpt;
        private ProductDetailGridView productDetailGridView1;
        [EntityMapper("Status")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProjectStatus;
        private Infragistics.Win.Misc.UltraLabel lblProjectStatus;
        [EntityMapper("Status")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbSiteStatus;
        private Infragistics.Win.Misc.UltraLabel lblSiteStatus;
        private ProjectDetailGridView projectDetailGridView1;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Panel panel4;
        private System.Windows.Forms.Panel panel3;
        private MimeRia.Infrastructure.Library.UI.SharedSmartParts.SiteCollectionScheduleGridView siteScheduleView;
        private MimeRia.Infrastructure.Library.UI.SharedSmartParts.SiteCollectionScheduleGridView jobScheduleView;

        #region Component Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(JobDetailSpace));
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab6 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab7 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab8 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab9 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.projectDetailGridView1 = new ProjectDetailGridView();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.siteDetailGridView1 = new SiteDetailGridView();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.jobDetailGridView1 = new JobDetailGridView();
            this.ultraTabPageControl5 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.materialsListGridView1 = new MaterialsListGridView();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.siteScheduleView = new MimeRia.Infrastructure.Library.UI.SharedSmartParts.SiteCollectionScheduleGridView();
            this.ultraTabPageControl6 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.jobScheduleView = new MimeRia.Infrastructure.Library.UI.SharedSmartParts.SiteCollectionScheduleGridView();
            this.ultraTabPageControl7 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTabPageControl8 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.productDetailGridView1 = new ProductDetailGridView();
            this.ultraTabPageControl9 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.Header = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.panel4 = new System.Windows.Forms.Panel();
            this.tabControlJobs = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.panel3 = new System.Windows.Forms.Panel();
            this.panel2 = new System.Windows.Forms.Panel();
            this.gBxPropertiesDisplay = new System.Windows.Forms.GroupBox();
            this.ProductPanel = new System.Windows.Forms.Panel();
            this.cbOutfeedOpt = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblOutfeedOpt = new Infragistics.Win.Misc.UltraLabel();
            this.txtProductName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblProductName = new Infragistics.Win.Misc.UltraLabel();
            this.jobProperties1 = new JobProperties();
            this.SitePanel = new System.Windows.Forms.Panel();
            this.cbSiteStatus = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblSiteStatus = new Infragistics.Win.Misc.UltraLabel();
            this.txtSiteNotes = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblSiteNotes = new Infragistics.Win.Misc.UltraLabel();
            this.SiteName = new Infragistics.Win.Misc.UltraLabel();
            this.txtSiteName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ProjectPanel = new System.Windows.Forms.Panel();
            this.cbProjectStatus = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblProjectStatus = new Infragistics.Win.Misc.UltraLabel();
            this.txtprojectNotes = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblProjectNotes = new Infragistics.Win.Misc.UltraLabel();
            this.Project = new Infragistics.Win.Misc.UltraLabel();
            this.txtProjectName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.GroupPanel = new System.Windows.Forms.Panel();
            this.txtProjectGroup = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.GroupName = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            this.ultraTabPageControl5.SuspendLayout();
            this.ultraTabPageControl4.SuspendLayout();
            this.ultraTabPageControl6.SuspendLayout();
            this.ultraTabPageControl8.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tabControlJobs)).BeginInit();
            this.tabControlJobs.SuspendLayout();
            this.panel2.SuspendLayout();
            this.gBxPropertiesDisplay.SuspendLayout();
            this.ProductPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbOutfeedOpt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtProductName)).BeginInit();
            this.SitePanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbSiteStatus)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSiteNotes)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSiteName)).BeginInit();
            this.ProjectPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProjectStatus)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtprojectNotes)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtProjectName)).BeginInit();
            this.GroupPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtProjectGroup)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.projectDetailGridView1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Padding = new System.Windows.Forms.Padding(10, 10, 70, 10);
            this.ultraTabPageControl1.Size = new System.Drawing.Size(709, 295);
            // 
            // projectDetailGridView1
            // 
            this.projectDetailGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.projectDetailGridView1.bribeLioWorkItem = null;
            this.projectDetailGridView1.Location = new System.Drawing.Point(10, 10);
            this.projectDetailGridView1.Name = "projectDetailGridView1";
            this.projectDetailGridView1.Size = new System.Drawing.Size(629, 275);
            this.projectDetailGridView1.TabIndex = 0;
            this.projectDetailGridView1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("projectDetailGridView1.TypeFilterList")));
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.siteDetailGridView1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Padding = new System.Windows.Forms.Padding(10, 10, 70, 10);
            this.ultraTabPageControl2.Size = new System.Drawing.Size(709, 309);
            // 
            // siteDetailGridView1
            // 
            this.siteDetailGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.siteDetailGridView1.bribeLioWorkItem = null;
            this.siteDetailGridView1.Location = new System.Drawing.Point(10, 10);
            this.siteDetailGridView1.Name = "siteDetailGridView1";
            this.siteDetailGridView1.Size = new System.Drawing.Size(629, 289);
            this.siteDetailGridView1.TabIndex = 0;
            this.siteDetailGridView1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("siteDetailGridView1.TypeFilterList")));
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.jobDetailGridView1);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Padding = new System.Windows.Forms.Padding(10);
            this.ultraTabPageControl3.Size = new System.Drawing.Size(709, 309);
            // 
            // jobDetailGridView1
            // 
            this.jobDetailGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.jobDetailGridView1.bribeLioWorkItem = null;
            this.jobDetailGridView1.Location = new System.Drawing.Point(10, 10);
            this.jobDetailGridView1.Name = "jobDetailGridView1";
            this.jobDetailGridView1.Size = new System.Drawing.Size(689, 289);
            this.jobDetailGridView1.TabIndex = 0;
            this.jobDetailGridView1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("jobDetailGridView1.TypeFilterList")));
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.materialsListGridView1);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Padding = new System.Windows.Forms.Padding(10, 10, 70, 10);
            this.ultraTabPageControl5.Size = new System.Drawing.Size(709, 309);
            // 
            // materialsListGridView1
            // 
            this.materialsListGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.materialsListGridView1.bribeLioWorkItem = null;
            this.materialsListGridView1.Location = new System.Drawing.Point(10, 10);
            this.materialsListGridView1.Name = "materialsListGridView1";
            this.materialsListGridView1.Size = new System.Drawing.Size(629, 289);
            this.materialsListGridView1.TabIndex = 0;
            this.materialsListGridView1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("materialsListGridView1.TypeFilterList")));
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.siteScheduleView);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(11, 33);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Padding = new System.Windows.Forms.Padding(10, 10, 70, 10);
            this.ultraTabPageControl4.Size = new System.Drawing.Size(709, 295);
            // 
            // siteScheduleView
            // 
            this.siteScheduleView.CurrentFilterStatus = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Open;
            this.siteScheduleView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.siteScheduleView.bribeLioWorkItem = null;
            this.siteScheduleView.Location = new System.Drawing.Point(10, 10);
            this.siteScheduleView.Name = "siteScheduleView";
            this.siteScheduleView.Size = new System.Drawing.Size(629, 275);
            this.siteScheduleView.TabIndex = 0;
            this.siteScheduleView.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("siteScheduleView.TypeFilterList")));
            // 
            // ultraTabPageControl6
            // 
            this.ultraTabPageControl6.Controls.Add(this.jobScheduleView);
            this.ultraTabPageControl6.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl6.Name = "ultraTabPageControl6";
            this.ultraTabPageControl6.Padding = new System.Windows.Forms.Padding(10, 10, 70, 10);
            this.ultraTabPageControl6.Size = new System.Drawing.Size(709, 309);
            // 
            // jobScheduleView
            // 
            this.jobScheduleView.CurrentFilterStatus = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Open;
            this.jobScheduleView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.jobScheduleView.bribeLioWorkItem = null;
            this.jobScheduleView.Location = new System.Drawing.Point(10, 10);
            this.jobScheduleView.Name = "jobScheduleView";
            this.jobScheduleView.Size = new System.Drawing.Size(629, 289);
            this.jobScheduleView.TabIndex = 0;
            this.jobScheduleView.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("jobScheduleView.TypeFilterList")));
            // 
            // ultraTabPageControl7
            // 
            this.ultraTabPageControl7.Enabled = false;
            this.ultraTabPageControl7.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl7.Name = "ultraTabPageControl7";
            this.ultraTabPageControl7.Size = new System.Drawing.Size(709, 309);
            // 
            // ultraTabPageControl8
            // 
            this.ultraTabPageControl8.Controls.Add(this.productDetailGridView1);
            this.ultraTabPageControl8.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl8.Name = "ultraTabPageControl8";
            this.ultraTabPageControl8.Padding = new System.Windows.Forms.Padding(10, 10, 70, 10);
            this.ultraTabPageControl8.Size = new System.Drawing.Size(709, 309);
            // 
            // productDetailGridView1
            // 
            this.productDetailGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.productDetailGridView1.bribeLioWorkItem = null;
            this.productDetailGridView1.Location = new System.Drawing.Point(10, 10);
            this.productDetailGridView1.Name = "productDetailGridView1";
            this.productDetailGridView1.Size = new System.Drawing.Size(629, 289);
            this.productDetailGridView1.TabIndex = 0;
            this.productDetailGridView1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("productDetailGridView1.TypeFilterList")));
            // 
            // ultraTabPageControl9
            // 
            this.ultraTabPageControl9.Enabled = false;
            this.ultraTabPageControl9.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl9.Name = "ultraTabPageControl9";
            this.ultraTabPageControl9.Size = new System.Drawing.Size(709, 309);
            // 
            // Header
            // 
            appearance1.BackColor = System.Drawing.SystemColors.InactiveCaption;
            appearance1.BackColor2 = System.Drawing.SystemColors.Highlight;
            appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance1.BorderColor = System.Drawing.Color.FromArgb(0, 45, 150);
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
            this.Header.TabIndex = 0;
            this.Header.Text = "Group";
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.panel1.Controls.Add(this.panel4);
            this.panel1.Controls.Add(this.panel3);
            this.panel1.Controls.Add(this.panel2);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 22);
            this.panel1.Margin = new System.Windows.Forms.Padding(20);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(10);
            this.panel1.Size = new System.Drawing.Size(753, 795);
            this.panel1.TabIndex = 1;
            // 
            // panel4
            // 
            this.panel4.Controls.Add(this.tabControlJobs);
            this.panel4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel4.Location = new System.Drawing.Point(10, 444);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(733, 341);
            this.panel4.TabIndex = 5;
            // 
            // tabControlJobs
            // 
            this.tabControlJobs.Controls.Add(this.ultraTabSharedControlsPage1);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl1);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl2);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl3);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl4);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl5);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl6);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl7);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl8);
            this.tabControlJobs.Controls.Add(this.ultraTabPageControl9);
            this.tabControlJobs.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControlJobs.Location = new System.Drawing.Point(0, 0);
            this.tabControlJobs.Margin = new System.Windows.Forms.Padding(20);
            this.tabControlJobs.Name = "tabControlJobs";
            this.tabControlJobs.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.tabControlJobs.Size = new System.Drawing.Size(733, 341);
            this.tabControlJobs.TabIndex = 2;
            this.tabControlJobs.TabPadding = new System.Drawing.Size(3, 1);
            this.tabControlJobs.TabPageMargins.Bottom = 10;
            this.tabControlJobs.TabPageMargins.Left = 10;
            this.tabControlJobs.TabPageMargins.Right = 10;
            this.tabControlJobs.TabPageMargins.Top = 10;
            ultraTab1.Key = "Projects";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Projects";
            ultraTab2.Key = "Site";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Sites";
            ultraTab3.Key = "Jobs";
            ultraTab3.TabPage = this.ultraTabPageControl3;
            ultraTab3.Text = "Jobs";
            ultraTab4.Key = "MaterialsList";
            ultraTab4.TabPage = this.ultraTabPageControl5;
            ultraTab4.Text = "Materials List";
            ultraTab5.Key = "JobSchedule";
            ultraTab5.TabPage = this.ultraTabPageControl4;
            ultraTab5.Text = "Job Schedule";
            ultraTab6.Key = "Schedule";
            ultraTab6.TabPage = this.ultraTabPageControl6;
            ultraTab6.Text = "Schedule";
            ultraTab7.Key = "Bundle";
            ultraTab7.TabPage = this.ultraTabPageControl7;
            ultraTab7.Text = "Bundles";
            ultraTab7.Visible = false;
            ultraTab8.Key = "Products";
            ultraTab8.TabPage = this.ultraTabPageControl8;
            ultraTab8.Text = "Products";
            ultraTab9.Key = "Bundles";
            ultraTab9.TabPage = this.ultraTabPageControl9;
            ultraTab9.Text = "Bundles";
            ultraTab9.Visible = false;
            this.tabControlJobs.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5,
            ultraTab6,
            ultraTab7,
            ultraTab8,
            ultraTab9});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(709, 295);
            // 
            // panel3
            // 
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(10, 437);
            this.panel3.MaximumSize = new System.Drawing.Size(733, 7);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(733, 7);
            this.panel3.TabIndex = 4;
            // 
            // panel2
            // 
            this.panel2.AutoSize = true;
            this.panel2.Controls.Add(this.gBxPropertiesDisplay);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(10, 10);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(733, 427);
            this.panel2.TabIndex = 3;
            // 
            // gBxPropertiesDisplay
            // 
            this.gBxPropertiesDisplay.AutoSize = true;
            this.gBxPropertiesDisplay.Controls.Add(this.ProductPanel);
            this.gBxPropertiesDisplay.Controls.Add(this.jobProperties1);
            this.gBxPropertiesDisplay.Controls.Add(this.SitePanel);
            this.gBxPropertiesDisplay.Controls.Add(this.ProjectPanel);
            this.gBxPropertiesDisplay.Controls.Add(this.GroupPanel);
            this.gBxPropertiesDisplay.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gBxPropertiesDisplay.Location = new System.Drawing.Point(0, 0);
            this.gBxPropertiesDisplay.Margin = new System.Windows.Forms.Padding(20);
            this.gBxPropertiesDisplay.Name = "gBxPropertiesDisplay";
            this.gBxPropertiesDisplay.Padding = new System.Windows.Forms.Padding(3, 3, 3, 5);
            this.gBxPropertiesDisplay.Size = new System.Drawing.Size(733, 427);
            this.gBxPropertiesDisplay.TabIndex = 1;
            this.gBxPropertiesDisplay.TabStop = false;
            this.gBxPropertiesDisplay.Text = "Properties";
            // 
            // ProductPanel
            // 
            this.ProductPanel.Controls.Add(this.cbOutfeedOpt);
            this.ProductPanel.Controls.Add(this.lblOutfeedOpt);
            this.ProductPanel.Controls.Add(this.txtProductName);
            this.ProductPanel.Controls.Add(this.lblProductName);
            this.ProductPanel.Dock = System.Windows.Forms.DockStyle.Top;
            this.ProductPanel.Location = new System.Drawing.Point(3, 391);
            this.ProductPanel.Name = "ProductPanel";
            this.ProductPanel.Size = new System.Drawing.Size(727, 31);
            this.ProductPanel.TabIndex = 3;
            // 
            // cbOutfeedOpt
            // 
            this.cbOutfeedOpt.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbOutfeedOpt.Location = new System.Drawing.Point(547, 6);
            this.cbOutfeedOpt.Name = "cbOutfeedOpt";
            this.cbOutfeedOpt.ReadOnly = true;
            this.cbOutfeedOpt.Size = new System.Drawing.Size(177, 21);
            this.cbOutfeedOpt.TabIndex = 2;
            // 
            // lblOutfeedOpt
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblOutfeedOpt.Appearance = appearance2;
            this.lblOutfeedOpt.Location = new System.Drawing.Point(423, 4);
            this.lblOutfeedOpt.Name = "lblOutfeedOpt";
            this.lblOutfeedOpt.Size = new System.Drawing.Size(118, 23);
            this.lblOutfeedOpt.TabIndex = 2;
            this.lblOutfeedOpt.Text = "Outfeed Optimization";
            // 
            // txtProductName
            // 
            this.txtProductName.Enabled = false;
            this.txtProductName.Location = new System.Drawing.Point(98, 6);
            this.txtProductName.Name = "txtProductName";
            this.txtProductName.ReadOnly = true;
            this.txtProductName.Size = new System.Drawing.Size(307, 21);
            this.txtProductName.TabIndex = 1;
            // 
            // lblProductName
            // 
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblProductName.Appearance = appearance3;
            this.lblProductName.Location = new System.Drawing.Point(8, 4);
            this.lblProductName.Name = "lblProductName";
            this.lblProductName.Size = new System.Drawing.Size(110, 23);
            this.lblProductName.TabIndex = 0;
            this.lblProductName.Text = "Product Name";
            // 
            // jobProperties1
            // 
            this.jobProperties1.BackColor = System.Drawing.Color.Transparent;
            this.jobProperties1.Dock = System.Windows.Forms.DockStyle.Top;
            this.jobProperties1.bribeLioWorkItem = null;
            this.jobProperties1.Location = new System.Drawing.Point(3, 229);
            this.jobProperties1.Name = "jobProperties1";
            this.jobProperties1.Padding = new System.Windows.Forms.Padding(15);
            this.jobProperties1.Size = new System.Drawing.Size(727, 162);
            this.jobProperties1.TabIndex = 0;
            this.jobProperties1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("jobProperties1.TypeFilterList")));
            // 
            // SitePanel
            // 
            this.SitePanel.Controls.Add(this.cbSiteStatus);
            this.SitePanel.Controls.Add(this.lblSiteStatus);
            this.SitePanel.Controls.Add(this.txtSiteNotes);
            this.SitePanel.Controls.Add(this.lblSiteNotes);
            this.SitePanel.Controls.Add(this.SiteName);
            this.SitePanel.Controls.Add(this.txtSiteName);
            this.SitePanel.Dock = System.Windows.Forms.DockStyle.Top;
            this.SitePanel.Location = new System.Drawing.Point(3, 136);
            this.SitePanel.Name = "SitePanel";
            this.SitePanel.Padding = new System.Windows.Forms.Padding(20);
            this.SitePanel.Size = new System.Drawing.Size(727, 93);
            this.SitePanel.TabIndex = 2;
            // 
            // cbSiteStatus
            // 
            this.cbSiteStatus.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbSiteStatus.Location = new System.Drawing.Point(545, 10);
            this.cbSiteStatus.Name = "cbSiteStatus";
            this.cbSiteStatus.ReadOnly = true;
            this.cbSiteStatus.Size = new System.Drawing.Size(177, 21);
            this.cbSiteStatus.TabIndex = 2;
            // 
            // lblSiteStatus
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.lblSiteStatus.Appearance = appearance4;
            this.lblSiteStatus.Location = new System.Drawing.Point(490, 9);
            this.lblSiteStatus.Name = "lblSiteStatus";
            this.lblSiteStatus.Size = new System.Drawing.Size(49, 22);
            this.lblSiteStatus.TabIndex = 2;
            this.lblSiteStatus.Text = "Status";
            // 
            // txtSiteNotes
            // 
            this.txtSiteNotes.Location = new System.Drawing.Point(85, 40);
            this.txtSiteNotes.Multiline = true;
            this.txtSiteNotes.Name = "txtSiteNotes";
            this.txtSiteNotes.ReadOnly = true;
            this.txtSiteNotes.Size = new System.Drawing.Size(637, 47);
            this.txtSiteNotes.TabIndex = 3;
            // 
            // lblSiteNotes
            // 
            appearance5.TextHAlignAsString = "Right";
            this.lblSiteNotes.Appearance = appearance5;
            this.lblSiteNotes.Location = new System.Drawing.Point(3, 42);
            this.lblSiteNotes.Name = "lblSiteNotes";
            this.lblSiteNotes.Size = new System.Drawing.Size(38, 23);
            this.lblSiteNotes.TabIndex = 3;
            this.lblSiteNotes.Text = "Notes";
            // 
            // SiteName
            // 
            this.SiteName.Location = new System.Drawing.Point(8, 13);
            this.SiteName.Name = "SiteName";
            this.SiteName.Size = new System.Drawing.Size(63, 23);
            this.SiteName.TabIndex = 2;
            this.SiteName.Text = "Site Name";
            // 
            // txtSiteName
            // 
            this.txtSiteName.Location = new System.Drawing.Point(85, 10);
            this.txtSiteName.Name = "txtSiteName";
            this.txtSiteName.ReadOnly = true;
            this.txtSiteName.Size = new System.Drawing.Size(383, 21);
            this.txtSiteName.TabIndex = 1;
            // 
            // ProjectPanel
            // 
            this.ProjectPanel.Controls.Add(this.cbProjectStatus);
            this.ProjectPanel.Controls.Add(this.lblProjectStatus);
            this.ProjectPanel.Controls.Add(this.txtprojectNotes);
            this.ProjectPanel.Controls.Add(this.lblProjectNotes);
            this.ProjectPanel.Controls.Add(this.Project);
            this.ProjectPanel.Controls.Add(this.txtProjectName);
            this.ProjectPanel.Dock = System.Windows.Forms.DockStyle.Top;
            this.ProjectPanel.Location = new System.Drawing.Point(3, 44);
            this.ProjectPanel.Name = "ProjectPanel";
            this.ProjectPanel.Size = new System.Drawing.Size(727, 92);
            this.ProjectPanel.TabIndex = 1;
            // 
            // cbProjectStatus
            // 
            this.cbProjectStatus.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbProjectStatus.Location = new System.Drawing.Point(545, 10);
            this.cbProjectStatus.Name = "cbProjectStatus";
            this.cbProjectStatus.ReadOnly = true;
            this.cbProjectStatus.Size = new System.Drawing.Size(177, 21);
            this.cbProjectStatus.TabIndex = 2;
            // 
            // lblProjectStatus
            // 
            appearance6.TextHAlignAsString = "Left";
            appearance6.TextVAlignAsString = "Middle";
            this.lblProjectStatus.Appearance = appearance6;
            this.lblProjectStatus.Location = new System.Drawing.Point(490, 9);
            this.lblProjectStatus.Name = "lblProjectStatus";
            this.lblProjectStatus.Size = new System.Drawing.Size(49, 23);
            this.lblProjectStatus.TabIndex = 2;
            this.lblProjectStatus.Text = "Status";
            // 
            // txtprojectNotes
            // 
            this.txtprojectNotes.HideSelection = false;
            this.txtprojectNotes.Location = new System.Drawing.Point(85, 40);
            this.txtprojectNotes.Multiline = true;
            this.txtprojectNotes.Name = "txtprojectNotes";
            this.txtprojectNotes.ReadOnly = true;
            this.txtprojectNotes.Size = new System.Drawing.Size(637, 47);
            this.txtprojectNotes.TabIndex = 3;
            // 
            // lblProjectNotes
            // 
            appearance7.TextHAlignAsString = "Right";
            this.lblProjectNotes.Appearance = appearance7;
            this.lblProjectNotes.Location = new System.Drawing.Point(0, 42);
            this.lblProjectNotes.Name = "lblProjectNotes";
            this.lblProjectNotes.Size = new System.Drawing.Size(37, 23);
            this.lblProjectNotes.TabIndex = 3;
            this.lblProjectNotes.Text = "Notes";
            // 
            // Project
            // 
            appearance8.BackColor = System.Drawing.Color.Transparent;
            appearance8.TextHAlignAsString = "Left";
            appearance8.TextVAlignAsString = "Middle";
            this.Project.Appearance = appearance8;
            this.Project.Location = new System.Drawing.Point(5, 9);
            this.Project.Name = "Project";
            this.Project.Size = new System.Drawing.Size(76, 23);
            this.Project.TabIndex = 1;
            this.Project.Text = "Project Name";
            // 
            // txtProjectName
            // 
            this.txtProjectName.Location = new System.Drawing.Point(85, 10);
            this.txtProjectName.Name = "txtProjectName";
            this.txtProjectName.ReadOnly = true;
            this.txtProjectName.Size = new System.Drawing.Size(379, 21);
            this.txtProjectName.TabIndex = 1;
            // 
            // GroupPanel
            // 
            this.GroupPanel.Controls.Add(this.txtProjectGroup);
            this.GroupPanel.Controls.Add(this.GroupName);
            this.GroupPanel.Dock = System.Windows.Forms.DockStyle.Top;
            this.GroupPanel.Location = new System.Drawing.Point(3, 16);
            this.GroupPanel.Name = "GroupPanel";
            this.GroupPanel.Size = new System.Drawing.Size(727, 28);
            this.GroupPanel.TabIndex = 0;
            // 
            // txtProjectGroup
            // 
            this.txtProjectGroup.Location = new System.Drawing.Point(124, 3);
            this.txtProjectGroup.Name = "txtProjectGroup";
            this.txtProjectGroup.ReadOnly = true;
            this.txtProjectGroup.Size = new System.Drawing.Size(352, 21);
            this.txtProjectGroup.TabIndex = 1;
            // 
            // GroupName
            // 
            appearance9.TextHAlignAsString = "Left";
            appearance9.TextVAlignAsString = "Middle";
            this.GroupName.Appearance = appearance9;
            this.GroupName.Location = new System.Drawing.Point(8, 2);
            this.GroupName.Name = "GroupName";
            this.GroupName.Size = new System.Drawing.Size(110, 23);
            this.GroupName.TabIndex = 0;
            this.GroupName.Text = "Project Group Name";
            // 
            // JobDetailSpace
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(0, 45, 150);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.Header);
            this.Name = "JobDetailSpace";
            this.Size = new System.Drawing.Size(753, 817);
            this.Load += new System.EventHandler(this.JobDetailSpace_Load);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            this.ultraTabPageControl5.ResumeLayout(false);
            this.ultraTabPageControl4.ResumeLayout(false);
            this.ultraTabPageControl6.ResumeLayout(false);
            this.ultraTabPageControl8.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.tabControlJobs)).EndInit();
            this.tabControlJobs.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.gBxPropertiesDisplay.ResumeLayout(false);
            this.ProductPanel.ResumeLayout(false);
            this.ProductPanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbOutfeedOpt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtProductName)).EndInit();
            this.SitePanel.ResumeLayout(false);
            this.SitePanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbSiteStatus)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSiteNotes)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSiteName)).EndInit();
            this.ProjectPanel.ResumeLayout(false);
            this.ProjectPanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProjectStatus)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtprojectNotes)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtProjectName)).EndInit();
            this.GroupPanel.ResumeLayout(false);
            this.GroupPanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtProjectGroup)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
