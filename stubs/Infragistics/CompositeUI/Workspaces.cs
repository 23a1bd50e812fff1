// Stand-in for Infragistics.Practices.CompositeUI.WinForms: CAB workspaces that show smart parts as tabs (UltraMdiTabWorkspace) or explorer bar groups (UltraExplorerBarWorkspace).
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using IgWin = global::Infragistics.Win;
using IgMdi = global::Infragistics.Win.UltraWinTabbedMdi;
using IgBar = global::Infragistics.Win.UltraWinExplorerBar;

namespace Infragistics.Practices.CompositeUI.WinForms.Infragistics { internal class _Ns { } }

namespace Infragistics.Practices.CompositeUI.WinForms
{
    public class UltraMdiTabSmartPartInfo : SmartPartInfo
    {
        /// <summary>
        /// Image and PreferredGroup are never read in this stub, so tabs show no image.
        /// </summary>
        public Image Image { get; set; }
        public string PreferredGroup { get; set; }
    }

    // Shows each smart part on a tab of a tab control that fills the MDI parent form.
    public class UltraMdiTabWorkspace : Component, ISupportInitialize, IComposableWorkspace<Control, UltraMdiTabSmartPartInfo>
    {
        readonly WorkspaceComposer<Control, UltraMdiTabSmartPartInfo> composer;
        /// <summary>
        /// Unlike Infragistics, which shows each smart part in an MDI child form with its own tab,
        /// this stub puts each part on a page of one TabControl docked over the parent form.
        /// </summary>
        readonly TabControl tabs = new TabControl { Dock = DockStyle.Fill };
        readonly Dictionary<Control, TabPage> pages = new Dictionary<Control, TabPage>();
        readonly Dictionary<Control, IgMdi.MdiTab> mdiTabs = new Dictionary<Control, IgMdi.MdiTab>();
        Form parent; TabPage raised;

        public UltraMdiTabWorkspace() { composer = new WorkspaceComposer<Control, UltraMdiTabSmartPartInfo>(this); tabs.SelectedIndexChanged += (s, e) => OnTabSelected(); }
        public UltraMdiTabWorkspace(IContainer container) : this() { container?.Add(this); }

        public Form MdiParent
        {
            get => parent;
            set { parent?.Controls.Remove(tabs); parent = value; if (value != null) { value.Controls.Add(tabs); value.Load += (s, e) => Front(); Front(); } }
        }
        // The tab control takes the MDI client's place; no form here is an MDI child.
        void Front()
        {
            foreach (Control c in parent.Controls) if (c is MdiClient) c.Visible = false;
            tabs.BringToFront();
        }
        public IgMdi.MdiTabSettings TabSettings { get; } = new IgMdi.MdiTabSettings();
        public IgMdi.MdiTabGroupSettings TabGroupSettings { get; } = new IgMdi.MdiTabGroupSettings();
        /// <summary>
        /// Appearance, the border styles, app styling, flat mode, themes and ViewStyle are stored
        /// but never read in this stub, so they change nothing on screen.
        /// </summary>
        public IgWin.Appearance Appearance { get; set; }
        public IgMdi.MdiClientBorderStyle BorderStyle { get; set; }
        public IgWin.UIElementBorderStyle SplitterBorderStyle { get; set; }
        public bool UseAppStyling { get; set; }
        public IgWin.DefaultableBoolean UseFlatMode { get; set; }
        public IgWin.DefaultableBoolean UseOsThemes { get; set; }
        public IgMdi.ViewStyle ViewStyle { get; set; }
        public event IgMdi.MdiTabEventHandler TabActivated;

        public event EventHandler<WorkspaceEventArgs> SmartPartActivated;
        public event EventHandler<WorkspaceCancelEventArgs> SmartPartClosing;
        public ReadOnlyCollection<object> SmartParts => composer.SmartParts;
        public object ActiveSmartPart => composer.ActiveSmartPart;
        public void Show(object smartPart) => composer.Show(smartPart);
        public void Show(object smartPart, ISmartPartInfo smartPartInfo) => composer.Show(smartPart, smartPartInfo);
        public void Hide(object smartPart) => composer.Hide(smartPart);
        public void Activate(object smartPart) => composer.Activate(smartPart);
        public void Close(object smartPart) => composer.Close(smartPart);

        public void OnShow(Control smartPart, UltraMdiTabSmartPartInfo info)
        {
            var page = new TabPage();
            smartPart.Dock = DockStyle.Fill; page.Controls.Add(smartPart);
            pages[smartPart] = page; mdiTabs[smartPart] = new IgMdi.MdiTab(smartPart);
            OnApplySmartPartInfo(smartPart, info);
        }
        public void OnApplySmartPartInfo(Control smartPart, UltraMdiTabSmartPartInfo info) => pages[smartPart].Text = info.Title ?? "";
        public void OnHide(Control smartPart) { var page = pages[smartPart]; if (raised == page) raised = null; if (tabs.TabPages.Contains(page)) Remove(page); }
        // Mono's tab control fails when the page that holds the focus leaves it: the focus moves to the tab control first.
        void Remove(TabPage page) { if (page.ContainsFocus) tabs.Focus(); tabs.TabPages.Remove(page); }
        public void OnActivate(Control smartPart)
        {
            var page = pages[smartPart];
            // Of the tab settings, only a BottomLeft orientation and a positive TabWidth take
            // effect in this stub, and any other orientation puts the tabs on top.
            tabs.Alignment = TabGroupSettings.TabOrientation == global::Infragistics.Win.UltraWinTabs.TabOrientation.BottomLeft ? TabAlignment.Bottom : TabAlignment.Top;
            if (TabSettings.TabWidth > 0) { tabs.SizeMode = TabSizeMode.Fixed; tabs.ItemSize = new Size(TabSettings.TabWidth, tabs.ItemSize.Height); }
            if (!tabs.TabPages.Contains(page)) tabs.TabPages.Add(page);
            if (tabs.SelectedTab == page) OnTabSelected(); else tabs.SelectedTab = page;
        }
        public void OnClose(Control smartPart)
        {
            var page = pages[smartPart];
            if (raised == page) raised = null; Remove(page); page.Controls.Remove(smartPart); page.Dispose();
            pages.Remove(smartPart); mdiTabs.Remove(smartPart);
        }
        public void RaiseSmartPartActivated(WorkspaceEventArgs e) => SmartPartActivated?.Invoke(this, e);
        public void RaiseSmartPartClosing(WorkspaceCancelEventArgs e) => SmartPartClosing?.Invoke(this, e);

        void OnTabSelected()
        {
            var part = tabs.SelectedTab?.Controls.Count > 0 ? tabs.SelectedTab.Controls[0] : null;
            if (part == null || !mdiTabs.ContainsKey(part) || raised == tabs.SelectedTab) return;
            raised = tabs.SelectedTab;
            if (composer.ActiveSmartPart != part) composer.SetActiveSmartPart(part);
            TabActivated?.Invoke(this, new IgMdi.MdiTabEventArgs(mdiTabs[part]));
        }
        public void BeginInit() { }
        public void EndInit() { if (parent != null) Front(); }
    }

    // Shows each smart part as a group of the explorer bar; the navigation pane style shows the selected group's part.
    public class UltraExplorerBarWorkspace : IgBar.UltraExplorerBar, IComposableWorkspace<Control, SmartPartInfo>
    {
        readonly WorkspaceComposer<Control, SmartPartInfo> composer;
        readonly Dictionary<Control, IgBar.UltraExplorerBarGroup> groups = new Dictionary<Control, IgBar.UltraExplorerBarGroup>();

        public UltraExplorerBarWorkspace()
        {
            composer = new WorkspaceComposer<Control, SmartPartInfo>(this);
            SelectedGroupChanged += (s, e) => { if (e.Group.Container != null && composer.ActiveSmartPart != e.Group.Container) composer.SetActiveSmartPart(e.Group.Container); };
        }
        /// <summary>
        /// These four properties are only stored, and the navigation options dialog event keeps no
        /// handler, so code that subscribes to it never runs.
        /// </summary>
        public Size ImageSizeLarge { get; set; }
        public Color ImageTransparentColor { get; set; }
        public bool NavigationAllowGroupReorder { get; set; }
        public IgBar.UltraExplorerBarViewStyle ViewStyle { get; set; }
        public event IgBar.NavigationOptionsDialogDisplayingEventHandler NavigationOptionsDialogDisplaying { add { } remove { } }

        public event EventHandler<WorkspaceEventArgs> SmartPartActivated;
        public event EventHandler<WorkspaceCancelEventArgs> SmartPartClosing;
        public ReadOnlyCollection<object> SmartParts => composer.SmartParts;
        public object ActiveSmartPart => composer.ActiveSmartPart;
        public void Show(object smartPart) => composer.Show(smartPart);
        public void Show(object smartPart, ISmartPartInfo smartPartInfo) => composer.Show(smartPart, smartPartInfo);
        public void Hide(object smartPart) => composer.Hide(smartPart);
        public void Activate(object smartPart) => composer.Activate(smartPart);
        public void Close(object smartPart) => composer.Close(smartPart);

        public void OnShow(Control smartPart, SmartPartInfo info) { groups[smartPart] = new IgBar.UltraExplorerBarGroup { Container = smartPart }; OnApplySmartPartInfo(smartPart, info); }
        public void OnApplySmartPartInfo(Control smartPart, SmartPartInfo info) { groups[smartPart].Text = info.Title ?? ""; Rebuild(); }
        public void OnHide(Control smartPart) => Groups.Remove(groups[smartPart]);
        public void OnActivate(Control smartPart)
        {
            var g = groups[smartPart];
            if (!Groups.Contains(g)) Groups.Add(g);
            SelectedGroup = g;
        }
        public void OnClose(Control smartPart) { var g = groups[smartPart]; groups.Remove(smartPart); g.Container = null; Groups.Remove(g); Controls.Remove(smartPart); }
        public void RaiseSmartPartActivated(WorkspaceEventArgs e) => SmartPartActivated?.Invoke(this, e);
        public void RaiseSmartPartClosing(WorkspaceCancelEventArgs e) => SmartPartClosing?.Invoke(this, e);
    }
}
