/*
 * Builds the application's main window: a menu strip, toolbar and status strip, a left navigation
 * pane with a splitter, and a right tabbed MDI area that hosts child windows. Composite UI routes
 * the named commands to the attributed handler methods, which exit the application or open the
 * about, licence and help views. Every close route passes through ShellForm_FormClosed, which
 * releases the session's locks and ends the application.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Library;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;  
using Microsoft.Practices.CompositeUI.Utility;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.JalriTo;
using Microsoft.Practices.CompositeUI.WinForms;
using Infragistics.Win.UltraWinExplorerBar;
using Microsoft.Practices.EnterpriseLibrary.ExceptionHandling;
using System.Diagnostics;

namespace MimeRia.Infrastructure.Shell
{
    public class ShellForm : MimeRia.Infrastructure.Library.UI.bribeLioViewBase
    {
        private System.ComponentModel.IContainer components;
        private WindowSmartPartInfo windowSmartPartInfo1;
        private ToolStrip _mainToolStrip;
        private MenuStrip _mainMenuStrip;
        private ToolStripMenuItem _fileToolStripMenuItem;
        private ToolStripMenuItem _exitToolStripMenuItem;
        private StatusStrip _mainStatusStrip;
        private UltraExplorerBarWorkspace LeftWorkspace;
        private Splitter ExplorerMDIsplitter;
        /// <summary>
        /// Public so other code can reach the tab area; it is not in Controls but is tied to the
        /// form through MdiParent, which needs IsMdiContainer set true below.
        /// </summary>
        public UltraMdiTabWorkspace RightWorkspace;
        private SmartPartInfoProvider infoProvider;

        #region constructor
        public ShellForm()
        {
            InitializeComponent();
        }
        /// <summary>
        /// These internal getters give the shell's own assembly access to the status strip and
        /// toolbar, so it can add items after the designer has built them.
        /// </summary>
        internal StatusStrip MainStatusStrip
        {
            get{return _mainStatusStrip;
            }
        }
        internal ToolStrip  MainToolbarStrip
        {
            get{return _mainToolStrip;
            }
        }

        /// <summary>
        /// Composite UI calls this when the command named "FileExit" fires; the name must match the
        /// registered command exactly.
        /// </summary>
        [CommandHandler("FileExit")]
        public void OnFileExit(object sender, EventArgs e)
        {
            // Locks are released before Close. Close raises FormClosed, which releases them a
            // second time, so the release call must tolerate running twice.
            MimeRia.Infrastructure.JalriTo.Util.ReleaseLocksofCurrentSession();
            this.Close();
            
        }

        [CommandHandler("About")]
        public void ShowCustomerHandler(object sender, EventArgs e)
        {
            AboutTJOptifab form = new AboutTJOptifab();
            // ShowDialog blocks input to the shell until the about box is closed.
            form.ShowDialog();
        }
        [CommandHandler("ViewLicense")]
        public void ShowLicenseHandler(object sender, EventArgs e)
        {
            LicenseAgreement form = new LicenseAgreement();
            form.ShowDialog();
        }
        [CommandHandler("HelpSubMenu")]
        public void ShowHelpHandler(object sender, EventArgs e)
        {
            // The help file is looked for beside the program, whatever the working directory. A
            // missing file throws, and nothing here catches it.
            // Mono on Linux hands a document to no opener (it throws "Access denied"), so there the
            // help file goes to xdg-open, which opens it with the .chm viewer.
            string helpFile = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StellarHelp.chm");
            if (Environment.OSVersion.Platform == PlatformID.Unix)
                System.Diagnostics.Process.Start("xdg-open", "\"" + helpFile + "\"");
            else
                System.Diagnostics.Process.Start(helpFile);
        }
      
        
        /// <summary>
        /// Only closes the form. Locks are still released by ShellForm_FormClosed.
        /// </summary>
        private void _exitToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion

        #region SmartPartInfo
        
        public ISmartPartInfo GetSmartPartInfo(Type smartPartInfoType)
        {
           return(null);         
        }
        #endregion
        /// <summary>
        /// Runs on every close path, including the title-bar close button. Failures go to the
        /// "Default Policy" exception policy so they don't escape the FormClosed event.
        /// </summary>
        public void ShellForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            try
            {
                MimeRia.Infrastructure.JalriTo.Util.ReleaseLocksofCurrentSession();
                // Ends all message loops and closes any other open forms, not just this one.
                Application.Exit();
            }
            catch(System.Exception ex)
            {
                ExceptionPolicy.HandleException(ex, "Default Policy");
            }

        }

        /// <summary>
        /// The components container owns RightWorkspace, because it was built with this.components,
        /// so disposing the container also disposes the tab area.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout code; the order of Controls.Add sets docking priority. The last control
        /// added docks first, so the splitter, added first, settles against the right edge of
        /// LeftWorkspace.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ShellForm));
            this.windowSmartPartInfo1 = new WindowSmartPartInfo();
            this.infoProvider = new SmartPartInfoProvider();
            this._mainToolStrip = new ToolStrip();
            this._mainMenuStrip = new MenuStrip();
            this._fileToolStripMenuItem = new ToolStripMenuItem();
            this._exitToolStripMenuItem = new ToolStripMenuItem();
            this._mainStatusStrip = new StatusStrip();
            this.LeftWorkspace = new UltraExplorerBarWorkspace();
            this.ExplorerMDIsplitter = new Splitter();
            this.RightWorkspace = new UltraMdiTabWorkspace(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.LeftWorkspace)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.RightWorkspace)).BeginInit();
            this.SuspendLayout();
            // 
            // windowSmartPartInfo1
            // 
            this.windowSmartPartInfo1.Description = "";
            this.windowSmartPartInfo1.Location = new Point(0, 0);
            this.windowSmartPartInfo1.Title = "";
            this.infoProvider.Items.Add(this.windowSmartPartInfo1);
            // 
            // _mainToolStrip
            // 
            this._mainToolStrip.Location = new Point(0, 24);
            this._mainToolStrip.Name = "_mainToolStrip";
            this._mainToolStrip.RenderMode = ToolStripRenderMode.Professional;
            this._mainToolStrip.Size = new Size(1080, 25);
            this._mainToolStrip.TabIndex = 7;
            this._mainToolStrip.Text = "_mainToolStrip";
            // 
            // _mainMenuStrip
            // 
            this._mainMenuStrip.Location = new Point(0, 0);
            this._mainMenuStrip.Name = "_mainMenuStrip";
            this._mainMenuStrip.Size = new Size(1080, 24);
            this._mainMenuStrip.TabIndex = 11;
            // 
            // _fileToolStripMenuItem
            // 
            this._fileToolStripMenuItem.Name = "_fileToolStripMenuItem";
            this._fileToolStripMenuItem.Size = new Size(32, 19);
            // 
            // _exitToolStripMenuItem
            // 
            this._exitToolStripMenuItem.Name = "_exitToolStripMenuItem";
            this._exitToolStripMenuItem.Size = new Size(32, 19);
            // 
            // _mainStatusStrip
            // 
            this._mainStatusStrip.BackColor = SystemColors.Control;
            this._mainStatusStrip.Location = new Point(0, 712);
            this._mainStatusStrip.Name = "_mainStatusStrip";
            this._mainStatusStrip.Size = new Size(1080, 22);
            this._mainStatusStrip.TabIndex = 8;
            this._mainStatusStrip.Text = "_mainStatusStrip";
            // 
            // LeftWorkspace
            // 
            appearance1.ImageAlpha = Infragistics.Win.Alpha.Opaque;
            appearance1.ImageBackgroundAlpha = Infragistics.Win.Alpha.Transparent;
            this.LeftWorkspace.Appearance = appearance1;
            this.LeftWorkspace.Dock = DockStyle.Left;
            appearance2.BackColor = Color.Transparent;
            appearance2.ImageBackgroundAlpha = Infragistics.Win.Alpha.Transparent;
            this.LeftWorkspace.GroupSettings.AppearancesLarge.ActiveAppearance = appearance2;
            appearance3.BackColor = Color.Transparent;
            appearance3.ImageBackgroundAlpha = Infragistics.Win.Alpha.Transparent;
            appearance3.ImageHAlign = Infragistics.Win.HAlign.Left;
            appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.LeftWorkspace.GroupSettings.AppearancesLarge.Appearance = appearance3;
            appearance4.ImageBackgroundAlpha = Infragistics.Win.Alpha.Transparent;
            this.LeftWorkspace.GroupSettings.AppearancesSmall.ActiveAppearance = appearance4;
            appearance5.FontData.Name = "Tahoma";
            appearance5.FontData.SizeInPoints = 9F;
            appearance5.ImageBackgroundAlpha = Infragistics.Win.Alpha.Transparent;
            this.LeftWorkspace.GroupSettings.AppearancesSmall.ActiveHeaderAppearance = appearance5;
            appearance6.ImageBackgroundAlpha = Infragistics.Win.Alpha.Transparent;
            this.LeftWorkspace.GroupSettings.AppearancesSmall.Appearance = appearance6;
            appearance7.BackColor = SystemColors.InactiveCaption;
            appearance7.BackColor2 = SystemColors.Highlight;
            appearance7.FontData.Name = "Tahoma";
            appearance7.FontData.SizeInPoints = 11F;
            this.LeftWorkspace.GroupSettings.AppearancesSmall.NavigationPaneHeaderAppearance = appearance7;
            this.LeftWorkspace.GroupSettings.NavigationAllowHide = Infragistics.Win.DefaultableBoolean.False;
            this.LeftWorkspace.GroupSettings.Style = GroupStyle.LargeImagesWithText;
            this.LeftWorkspace.ImageSizeLarge = new Size(22, 22);
            this.LeftWorkspace.ImageTransparentColor = Color.Empty;
            this.LeftWorkspace.Location = new Point(0, 49);
            this.LeftWorkspace.Name = "LeftWorkspace";
            this.LeftWorkspace.NavigationAllowGroupReorder = false;
            this.LeftWorkspace.ShowDefaultContextMenu = false;
            this.LeftWorkspace.Size = new Size(270, 663);
            this.LeftWorkspace.Style = UltraExplorerBarStyle.OutlookNavigationPane;
            this.LeftWorkspace.TabIndex = 9;
            this.LeftWorkspace.ViewStyle = UltraExplorerBarViewStyle.Office2003;
            this.LeftWorkspace.NavigationOptionsDialogDisplaying += new NavigationOptionsDialogDisplayingEventHandler(this.LeftWorkspace_NavigationOptionsDialogDisplaying);
            // 
            // ExplorerMDIsplitter
            // 
            this.ExplorerMDIsplitter.BackColor = SystemColors.InactiveCaption;
            this.ExplorerMDIsplitter.BorderStyle = BorderStyle.Fixed3D;
            this.ExplorerMDIsplitter.Location = new Point(270, 49);
            this.ExplorerMDIsplitter.Name = "ExplorerMDIsplitter";
            this.ExplorerMDIsplitter.Size = new Size(2, 663);
            this.ExplorerMDIsplitter.TabIndex = 10;
            this.ExplorerMDIsplitter.TabStop = false;
            // 
            // RightWorkspace
            // 
            appearance8.BorderColor = Color.FromArgb(0, 45, 150);
            appearance8.BorderColor2 = Color.FromArgb(0, 45, 150);
            this.RightWorkspace.Appearance = appearance8;
            this.RightWorkspace.BorderStyle = Infragistics.Win.UltraWinTabbedMdi.MdiClientBorderStyle.None;
            this.RightWorkspace.MdiParent = this;
            this.RightWorkspace.SplitterBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.RightWorkspace.TabGroupSettings.ShowCloseButton = Infragistics.Win.DefaultableBoolean.False;
            this.RightWorkspace.TabGroupSettings.TabAreaMargins.Bottom = 0;
            this.RightWorkspace.TabGroupSettings.TabAreaMargins.Left = 0;
            this.RightWorkspace.TabGroupSettings.TabAreaMargins.Right = 0;
            this.RightWorkspace.TabGroupSettings.TabAreaMargins.Top = 0;
            this.RightWorkspace.TabGroupSettings.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.BottomLeft;
            appearance9.FontData.BoldAsString = "True";
            this.RightWorkspace.TabSettings.HotTrackTabAppearance = appearance9;
            this.RightWorkspace.UseAppStyling = false;
            this.RightWorkspace.UseFlatMode = Infragistics.Win.DefaultableBoolean.False;
            this.RightWorkspace.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.RightWorkspace.ViewStyle = Infragistics.Win.UltraWinTabbedMdi.ViewStyle.Standard;
            // 
            // ShellForm
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(1080, 734);
            this.Controls.Add(this.ExplorerMDIsplitter);
            this.Controls.Add(this.LeftWorkspace);
            this.Controls.Add(this._mainStatusStrip);
            this.Controls.Add(this._mainToolStrip);
            this.Controls.Add(this._mainMenuStrip);
            this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
            this.IsMdiContainer = true;
            this.MainMenuStrip = this._mainMenuStrip;
            this.MinimumSize = new Size(1088, 768);
            this.Name = "ShellForm";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Stellar";
            this.FormClosed += new FormClosedEventHandler(this.ShellForm_FormClosed);
            this.Load += new EventHandler(this.ShellForm_Load);
            ((System.ComponentModel.ISupportInitialize)(this.LeftWorkspace)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.RightWorkspace)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        /// <summary>
        /// Wired to Load in InitializeComponent; removing the method also means removing that
        /// subscription.
        /// </summary>
        private void ShellForm_Load(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Wired in InitializeComponent and runs each time the pane is about to show its options
        /// dialog.
        /// </summary>
        private void LeftWorkspace_NavigationOptionsDialogDisplaying(object sender, CancelableNavigationOptionsDialogDisplayingEventArgs e)
        {
            // Suppresses the navigation options dialog. This matches the disabled group reordering
            // and hiding, so users cannot change the pane's groups.
            e.Cancel = true;
        }
    }
}
