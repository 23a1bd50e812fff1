// Stand-in for Infragistics.Win.UltraWinListView (UltraListView, UltraListViewItem) on a WinForms ListView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinListView
{
    public enum UltraListViewStyle { Details, List, Icons, SmallIcon, Thumbnails, Tile }
    public enum SelectionType { Default, None, Single, Extended }
    public enum CheckBoxStyle { None, CheckBox, RadioButton }

    public class ViewSettingsList
    {
        readonly UltraListView o; internal ViewSettingsList(UltraListView v) { o = v; }
        /// <summary>
        /// MultiColumn, ImageSize and ColumnWidth are only stored here and never change how the
        /// list is laid out, unlike the library, where these view settings shape the List view.
        /// </summary>
        public bool MultiColumn { get; set; }
        public Size ImageSize { get; set; }
        public int ColumnWidth { get; set; }
        public CheckBoxStyle CheckBoxStyle { get => o.CheckBoxes ? CheckBoxStyle.CheckBox : CheckBoxStyle.None; set => o.CheckBoxes = value != CheckBoxStyle.None; }
    }
    public class UltraListViewItemSettings
    {
        readonly UltraListView o; internal UltraListViewItemSettings(UltraListView v) { o = v; }
        public bool HideSelection { get => o.HideSelection; set => o.HideSelection = value; }
        /// <summary>
        /// Setting None gives single selection in this stub, unlike the library, where None turns
        /// off selection.
        /// </summary>
        public SelectionType SelectionType { get => o.MultiSelect ? SelectionType.Extended : SelectionType.Single; set => o.MultiSelect = value == SelectionType.Extended || value == SelectionType.Default; }
        /// <summary>
        /// AllowEdit and the two appearances are only stored here: items are never made editable or
        /// drawn with them, as the library would do.
        /// </summary>
        public DefaultableBoolean AllowEdit { get; set; }
        public Appearance ActiveAppearance { get; set; }
        public Appearance SelectedAppearance { get; set; }
    }

    public class UltraListViewItem : ListViewItem
    {
        /// <summary>
        /// subItemValues is ignored in this stub, so an item shows only its main value, while the
        /// library's item fills its sub-items from that array.
        /// </summary>
        public UltraListViewItem(object value, object[] subItemValues, Appearance appearance) : base(Convert.ToString(value)) { Appearance = appearance ?? new Appearance(); }
        public string Key { get => Name; set => Name = value ?? ""; }
        public Appearance Appearance { get; }
        public CheckState CheckState { get => Checked ? CheckState.Checked : CheckState.Unchecked; set => Checked = value == CheckState.Checked; }
        public void Activate() { if (ListView != null) { ListView.FocusedItem = this; EnsureVisible(); } }
    }

    public class UltraListViewItemsCollection : IEnumerable
    {
        readonly ListView.ListViewItemCollection inner;
        internal UltraListViewItemsCollection(ListView.ListViewItemCollection c) { inner = c; }
        public int Count => inner.Count;
        public UltraListViewItem this[int i] => (UltraListViewItem)inner[i];
        public UltraListViewItem this[string key] => (UltraListViewItem)inner[key];
        public UltraListViewItem Add(string key, object value) { var i = new UltraListViewItem(value, null, null) { Key = key }; inner.Add(i); return i; }
        public void AddRange(UltraListViewItem[] items) => inner.AddRange(items);
        public int IndexOf(string key) => inner.IndexOfKey(key);
        public object GetItem(int index) => inner[index];
        public void Clear() => inner.Clear();
        public IEnumerator GetEnumerator() => inner.GetEnumerator();
    }

    public class UltraListViewSelectedItemsCollection : IEnumerable
    {
        readonly UltraListView o; internal UltraListViewSelectedItemsCollection(UltraListView v) { o = v; }
        public int Count => o.base_Selected.Count;
        public UltraListViewItem this[int i] => (UltraListViewItem)o.base_Selected[i];
        public void Add(UltraListViewItem item) => item.Selected = true;
        public bool Contains(UltraListViewItem item) => item.Selected;
        public void Clear() => o.SelectedIndices.Clear();
        public IEnumerator GetEnumerator() => o.base_Selected.GetEnumerator();
    }

    public class ItemSelectionChangedEventArgs : EventArgs { }
    /// <summary>
    /// These arguments carry no item in this stub, so a handler has to find the item some other
    /// way, unlike the library's arguments, which name the item.
    /// </summary>
    public class ItemDoubleClickEventArgs : EventArgs { }
    public delegate void ItemSelectionChangedEventHandler(object sender, ItemSelectionChangedEventArgs e);
    public delegate void ItemDoubleClickEventHandler(object sender, ItemDoubleClickEventArgs e);

    public class UltraListView : ListView, System.ComponentModel.ISupportInitialize
    {
        UltraListViewStyle view = UltraListViewStyle.List;
        public UltraListView()
        {
            base.View = System.Windows.Forms.View.List; HideSelection = false; MultiSelect = true;
            Items = new UltraListViewItemsCollection(base.Items);
            SelectedItems = new UltraListViewSelectedItemsCollection(this);
            ViewSettingsList = new ViewSettingsList(this); ItemSettings = new UltraListViewItemSettings(this);
        }
        internal SelectedListViewItemCollection base_Selected => base.SelectedItems;
        public new UltraListViewItemsCollection Items { get; }
        public new UltraListViewSelectedItemsCollection SelectedItems { get; }
        public ViewSettingsList ViewSettingsList { get; }
        public UltraListViewItemSettings ItemSettings { get; }
        public Appearance Appearance { get; set; }
        public new UltraListViewStyle View
        {
            get => view;
            // Details, Icons and Thumbnails all fall back to a plain list in this stub, while the
            // library draws each of those views in its own way.
            set { view = value; base.View = value == UltraListViewStyle.Tile ? System.Windows.Forms.View.Tile : value == UltraListViewStyle.SmallIcon ? System.Windows.Forms.View.SmallIcon : System.Windows.Forms.View.List; }
        }
        public new event ItemSelectionChangedEventHandler ItemSelectionChanged;
        public event ItemDoubleClickEventHandler ItemDoubleClick;

        protected override void OnSelectedIndexChanged(EventArgs e) { base.OnSelectedIndexChanged(e); ItemSelectionChanged?.Invoke(this, new ItemSelectionChangedEventArgs()); }
        protected override void OnClick(EventArgs e)
        {
            if (!(e is MouseEventArgs)) { var p = PointToClient(MousePosition); e = new MouseEventArgs(MouseButtons == MouseButtons.None ? MouseButtons.Left : MouseButtons, 1, p.X, p.Y, 0); }
            base.OnClick(e);
        }
        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            if (GetItemAt(e.X, e.Y) != null) ItemDoubleClick?.Invoke(this, new ItemDoubleClickEventArgs());
        }
        public UltraListViewItem ItemFromPoint(int x, int y) => GetItemAt(x, y) as UltraListViewItem;
        public void ResetActiveItem() => FocusedItem = null;
        public void BeginInit() { }
        public void EndInit() { }
    }
}
