// Stand-in for Infragistics.Win.UltraWinTabControl (UltraTabControl, UltraTab, tab pages) on a WinForms TabControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinTabs
{
    public enum TabOrientation { Default, TopLeft, TopRight, BottomLeft, BottomRight, LeftTop, LeftBottom, RightTop, RightBottom }
    public enum TabLayoutStyle { SingleRowAutoSize, SingleRowFixed, SingleRowSizeToFit, SingleRowCompressed, MultiRowAutoSize, MultiRowFixed, MultiRowSizeToFit, MultiRowTabsPerRow, FixedSize }
    public class Margins { public int Left { get; set; } public int Top { get; set; } public int Right { get; set; } public int Bottom { get; set; } }
}

namespace Infragistics.Win.UltraWinTabControl
{
    using Infragistics.Win.UltraWinTabs;

    public class UltraTabPageControl : TabPage
    {
        public UltraTab Tab { get; internal set; }
    }

    public class UltraTabSharedControlsPage : Panel { }

    public class UltraTab
    {
        string text = "", key = ""; bool visible = true;
        internal UltraTabControl Owner;
        public UltraTab() { }
        public UltraTab(bool designer) { }
        public string Key { get => key; set => key = value ?? ""; }
        public string Text { get => text; set { text = value ?? ""; if (TabPage != null) TabPage.Text = text; } }
        UltraTabPageControl page;
        public UltraTabPageControl TabPage { get => page; set { page = value; if (page != null) { page.Tab = this; page.Text = text; } } }
        public bool Visible { get => visible; set { if (visible == value) return; visible = value; Owner?.SyncPages(); } }
        public int Index => Owner == null ? -1 : Owner.Tabs.IndexOf(this);
        public bool Selected { get => Owner != null && Owner.SelectedTab == this; set { if (value && Owner != null) Owner.SelectedTab = this; } }
        public int FixedWidth { get; set; }
        public Appearance Appearance { get; set; }
        public Appearance ActiveAppearance { get; set; }
    }

    public class UltraTabsCollection : List<UltraTab>
    {
        readonly UltraTabControl owner;
        internal UltraTabsCollection(UltraTabControl o) { owner = o; }
        public UltraTab this[string key] => Find(t => t.Key == key);
        public void AddRange(UltraTab[] tabs) { foreach (var t in tabs) { t.Owner = owner; Add(t); } owner.SyncPages(); }
    }

    public class SelectedTabChangedEventArgs : EventArgs
    {
        public SelectedTabChangedEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; }
    }
    public delegate void SelectedTabChangedEventHandler(object sender, SelectedTabChangedEventArgs e);

    public class UltraTabControl : TabControl, ISupportInitialize
    {
        UltraTab selected; bool syncing;
        public UltraTabControl() { Tabs = new UltraTabsCollection(this); }
        public UltraTabsCollection Tabs { get; }
        public UltraTabSharedControlsPage SharedControlsPage { get; set; }
        public event SelectedTabChangedEventHandler SelectedTabChanged;

        public new UltraTab SelectedTab
        {
            get => selected;
            set { if (value?.TabPage != null && TabPages.Contains(value.TabPage)) base.SelectedTab = value.TabPage; }
        }

        internal void SyncPages()
        {
            syncing = true;
            var keep = selected;
            TabPages.Clear();
            foreach (var t in Tabs) if (t.Visible && t.TabPage != null) TabPages.Add(t.TabPage);
            syncing = false;
            if (keep != null && keep.Visible && keep.TabPage != null && TabPages.Contains(keep.TabPage)) base.SelectedTab = keep.TabPage;
            OnSelectedIndexChanged(EventArgs.Empty);
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            if (syncing) return;
            base.OnSelectedIndexChanged(e);
            var now = (base.SelectedTab as UltraTabPageControl)?.Tab;
            if (now == selected) return;
            selected = now;
            if (now != null) SelectedTabChanged?.Invoke(this, new SelectedTabChangedEventArgs(now));
        }

        protected override Control.ControlCollection CreateControlsInstance() => new PageCollection(this);
        class PageCollection : ControlCollection
        {
            readonly UltraTabControl o;
            public PageCollection(UltraTabControl owner) : base(owner) { o = owner; }
            public override void Add(Control value)
            {
                if (value is UltraTabSharedControlsPage s) { o.SharedControlsPage = s; return; }
                if (value is UltraTabPageControl p && p.Tab != null && !p.Tab.Visible) return;
                base.Add(value);
            }
        }

        public void BeginInit() { }
        public void EndInit() => SyncPages();
        /// <summary>
        /// These layout and appearance settings are only stored, because the stub draws through the
        /// WinForms TabControl, which ignores them, whereas the real UltraTabControl lays out and
        /// paints its tabs by them.
        /// </summary>
        public TabLayoutStyle TabLayoutStyle { get; set; }
        public Margins TabPageMargins { get; } = new Margins();
        public Size TabPadding { get; set; }
        public Appearance Appearance { get; set; }
        public Appearance ActiveTabAppearance { get; set; }
        public int MaxVisibleTabRows { get; set; }
        public int MinTabWidth { get; set; }
        public int TabsPerRow { get; set; }
        public TabOrientation TabOrientation
        {
            get => tabOrientation;
            // The stub maps only the Bottom orientations to a bottom strip and shows every left or
            // right orientation on top, whereas the real control can place tabs along its left or
            // right side.
            set { tabOrientation = value; Alignment = value == TabOrientation.BottomLeft || value == TabOrientation.BottomRight ? TabAlignment.Bottom : TabAlignment.Top; }
        }
        TabOrientation tabOrientation;
    }
}
