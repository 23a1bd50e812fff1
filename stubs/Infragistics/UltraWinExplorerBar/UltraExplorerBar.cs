// Stand-in for Infragistics.Win.UltraWinExplorerBar: a panel of groups, as item buttons (explorer bar) or as one shown group with group buttons (navigation pane).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public enum UltraExplorerBarStyle { ExplorerBar, Listbar, OutlookNavigationPane, Toolbox, VisualStudio2005Toolbox }
    public enum UltraExplorerBarViewStyle { Default, Office2000, Office2003, Office2007, XPExplorerBar }
    public enum GroupStyle { Default, LargeImages, LargeImagesWithText, SmallImagesWithText, ControlContainer }
    public enum ItemStyle { Default, Button, Label, StateButton }
    public enum ItemHotTrackStyle { Default, None, HighlightEntireItem, HighlightText }

    public class ExplorerBarAppearances
    {
        public Appearance Appearance { get; set; }
        public Appearance ActiveAppearance { get; set; }
        public Appearance HotTrackAppearance { get; set; }
        public Appearance ActiveHeaderAppearance { get; set; }
        public Appearance NavigationPaneHeaderAppearance { get; set; }
    }
    public class ItemSettings
    {
        public ExplorerBarAppearances AppearancesSmall { get; } = new ExplorerBarAppearances();
        public ExplorerBarAppearances AppearancesLarge { get; } = new ExplorerBarAppearances();
        public DefaultableBoolean AllowEdit { get; set; }
        public DefaultableBoolean HotTracking { get; set; }
        public ItemHotTrackStyle HotTrackStyle { get; set; }
        public ItemStyle Style { get; set; }
    }
    public class GroupSettings
    {
        public ExplorerBarAppearances AppearancesSmall { get; } = new ExplorerBarAppearances();
        public ExplorerBarAppearances AppearancesLarge { get; } = new ExplorerBarAppearances();
        public DefaultableBoolean HeaderVisible { get; set; }
        public DefaultableBoolean ShowExpansionIndicator { get; set; }
        public DefaultableBoolean NavigationAllowHide { get; set; }
        public GroupStyle Style { get; set; }
    }

    public class UltraExplorerBarItem
    {
        internal UltraExplorerBarGroup Group;
        public string Text { get; set; } = "";
        public ItemSettings Settings { get; } = new ItemSettings();
        public bool Active { get => Group?.Bar?.ActiveItem == this; set { if (value && Group?.Bar != null) Group.Bar.SetActive(this); } }
    }
    public class UltraExplorerBarItemsCollection : List<UltraExplorerBarItem>
    {
        readonly UltraExplorerBarGroup g; internal UltraExplorerBarItemsCollection(UltraExplorerBarGroup group) { g = group; }
        /// <summary>
        /// Only this AddRange sets each item's Group and rebuilds the bar. An item added through
        /// the inherited Add or Insert gets no Group, so its Active property stays false, and the
        /// bar is not redrawn, unlike the real collection, which updates the bar on any change.
        /// </summary>
        public new void AddRange(IEnumerable<UltraExplorerBarItem> items) { foreach (var i in items) { i.Group = g; Add(i); } g.Bar?.Rebuild(); }
    }
    public class UltraExplorerBarGroup
    {
        internal UltraExplorerBar Bar;
        public UltraExplorerBarGroup() { Items = new UltraExplorerBarItemsCollection(this); }
        public string Text { get; set; } = "";
        public UltraExplorerBarItemsCollection Items { get; }
        public GroupSettings Settings { get; } = new GroupSettings();
        public Control Container { get; set; }
    }
    public class UltraExplorerBarGroupsCollection : List<UltraExplorerBarGroup>
    {
        readonly UltraExplorerBar bar; internal UltraExplorerBarGroupsCollection(UltraExplorerBar b) { bar = b; }
        /// <summary>
        /// Only Add, AddRange and Remove here set the group's Bar and rebuild. The inherited Clear,
        /// Insert and RemoveAt change the list without redrawing, unlike the real collection.
        /// </summary>
        public new void AddRange(IEnumerable<UltraExplorerBarGroup> groups) { foreach (var g in groups) { g.Bar = bar; Add(g); } bar.Rebuild(); }
        public UltraExplorerBarGroup Add(UltraExplorerBarGroup g) { g.Bar = bar; base.Add(g); bar.Rebuild(); return g; }
        public new bool Remove(UltraExplorerBarGroup g) { var r = base.Remove(g); bar.Rebuild(); return r; }
    }

    public class GroupEventArgs : EventArgs { public GroupEventArgs(UltraExplorerBarGroup g) { Group = g; } public UltraExplorerBarGroup Group { get; } }
    public delegate void SelectedGroupChangedEventHandler(object sender, GroupEventArgs e);
    public class CancelableNavigationOptionsDialogDisplayingEventArgs : CancelEventArgs { }
    public delegate void NavigationOptionsDialogDisplayingEventHandler(object sender, CancelableNavigationOptionsDialogDisplayingEventArgs e);

    public class UltraExplorerBar : Panel, ISupportInitialize
    {
        UltraExplorerBarGroup selected; bool init;
        public UltraExplorerBar() { Groups = new UltraExplorerBarGroupsCollection(this); AutoScroll = true; }
        public UltraExplorerBarGroupsCollection Groups { get; }
        /// <summary>
        /// The bar-wide ItemSettings and GroupSettings, and each item's hot-tracking, edit and
        /// style settings, are stored but never read when this stub builds its controls. Only a
        /// group's HeaderVisible and an item's small-size Appearance image take effect, unlike the
        /// real control, which applies these settings when it draws.
        /// </summary>
        public ItemSettings ItemSettings { get; } = new ItemSettings();
        public GroupSettings GroupSettings { get; } = new GroupSettings();
        public Appearance Appearance { get; set; }
        /// <summary>
        /// Only OutlookNavigationPane changes the layout in this stub, and every other style draws
        /// the same stack of header labels and item buttons, whereas the real control renders each
        /// style differently.
        /// </summary>
        public UltraExplorerBarStyle Style { get; set; }
        public bool ShowDefaultContextMenu { get; set; }
        public UltraExplorerBarItem ActiveItem { get; private set; }
        public UltraExplorerBarGroup SelectedGroup
        {
            get => selected;
            set { if (selected == value) return; selected = value; Rebuild(); if (value != null) SelectedGroupChanged?.Invoke(this, new GroupEventArgs(value)); }
        }
        public event SelectedGroupChangedEventHandler SelectedGroupChanged;
        // The navigation pane holds only the selected group's container; the other groups' containers go with the bar too.
        protected override void Dispose(bool disposing)
        {
            if (disposing) foreach (var g in Groups.ToList()) if (g.Container != null && g.Container.Parent != this) g.Container.Dispose();
            base.Dispose(disposing);
        }

        readonly Dictionary<UltraExplorerBarItem, Button> buttons = new Dictionary<UltraExplorerBarItem, Button>();
        internal void SetActive(UltraExplorerBarItem item)
        {
            ActiveItem = item;
            foreach (var p in buttons)
            {
                var look = p.Key == item ? p.Key.Settings.AppearancesSmall.ActiveAppearance ?? p.Key.Settings.AppearancesSmall.Appearance : p.Key.Settings.AppearancesSmall.Appearance;
                p.Value.Image = look?.Image as Image; p.Value.BackColor = p.Key == item ? SystemColors.ControlLight : BackColor;
            }
        }

        internal void Rebuild()
        {
            if (init) return;
            SuspendLayout();
            Controls.Clear(); buttons.Clear();
            var stack = new List<Control>();
            if (Style == UltraExplorerBarStyle.OutlookNavigationPane)
            {
                if (selected == null || !Groups.Contains(selected)) selected = Groups.FirstOrDefault();
                if (selected != null)
                {
                    stack.Add(Header(selected.Text, SystemColors.InactiveCaption));
                    if (selected.Container != null) { selected.Container.Dock = DockStyle.Fill; Controls.Add(selected.Container); }
                }
                foreach (var g in Groups)
                {
                    var b = new Button { Text = g.Text, Dock = DockStyle.Bottom, Height = 30, FlatStyle = FlatStyle.Flat, TextAlign = ContentAlignment.MiddleLeft, BackColor = g == selected ? SystemColors.ControlLight : SystemColors.Control };
                    var grp = g; b.Click += (s, e) => SelectedGroup = grp;
                    Controls.Add(b);
                }
            }
            else
                foreach (var g in Groups)
                {
                    if (g.Settings.HeaderVisible != DefaultableBoolean.False) stack.Add(Header(g.Text, SystemColors.ActiveCaption));
                    foreach (var i in g.Items)
                    {
                        var b = new Button { Text = i.Text, Height = 28, FlatStyle = FlatStyle.Flat, TextAlign = ContentAlignment.MiddleLeft, ImageAlign = ContentAlignment.MiddleLeft, TextImageRelation = TextImageRelation.ImageBeforeText };
                        b.FlatAppearance.BorderSize = 0;
                        buttons[i] = b;
                        // An item click raises the panel's ordinary Click event, since this stub
                        // has no ItemClick event like the real control's.
                        var item = i; b.Click += (s, e) => { SetActive(item); OnClick(e); };
                        stack.Add(b);
                    }
                }
            for (int k = stack.Count - 1; k >= 0; k--) { stack[k].Dock = DockStyle.Top; Controls.Add(stack[k]); }
            SetActive(ActiveItem);
            ResumeLayout(true);
        }
        static Label Header(string text, Color back) => new Label { Text = text, Height = 24, TextAlign = ContentAlignment.MiddleLeft, BackColor = back, Font = new Font(SystemFonts.DefaultFont, FontStyle.Bold) };

        public void BeginInit() => init = true;
        public void EndInit() { init = false; Rebuild(); }
    }
}
