// Stand-in for Infragistics.Win.UltraWinTree (UltraTree, UltraTreeNode with check states) on a WinForms TreeView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinTree
{
    public enum NodeStyle { Default, Standard, CheckBox, CheckBoxTriState, OptionButton, Synchronized }
    public enum ShowExpansionIndicator { Default, Always, Never, CheckOnDisplay, CheckOnExpand }
    public enum ViewStyle { Default, Standard, Outlook, OutlookExpress, Grid, FreeForm, Office2007 }
    public enum NodeConnectorStyle { Default, None, Dotted, Dashed, Solid, Inset }

    public class Override
    {
        public NodeStyle NodeStyle { get; set; }
        public ShowExpansionIndicator ShowExpansionIndicator { get; set; }
    }

    public class NodeEventArgs : EventArgs { public NodeEventArgs(UltraTreeNode node) { TreeNode = node; } public UltraTreeNode TreeNode { get; } }
    public class BeforeCheckEventArgs : CancelEventArgs { }
    public class SelectEventArgs : EventArgs { public SelectEventArgs(SelectedNodesCollection sel) { NewSelections = sel; } public SelectedNodesCollection NewSelections { get; } }
    public delegate void AfterNodeChangedEventHandler(object sender, NodeEventArgs e);
    public delegate void BeforeCheckEventHandler(object sender, BeforeCheckEventArgs e);
    public delegate void AfterNodeSelectEventHandler(object sender, SelectEventArgs e);

    public class SelectedNodesCollection : List<UltraTreeNode> { }

    // The node's left images; the first one is shown as the node's icon.
    public class ImagesCollection
    {
        readonly UltraTreeNode node; readonly List<object> list = new List<object>();
        internal ImagesCollection(UltraTreeNode n) { node = n; }
        public void Add(object image) { list.Add(image); node.ShowImage(); }
        public void Clear() { list.Clear(); node.ShowImage(); }
        internal Image First => list.Count > 0 ? list[0] as Image : null;
    }

    public class TreeNodesCollection : IEnumerable
    {
        readonly TreeNodeCollection inner; readonly UltraTree tree;
        internal TreeNodesCollection(TreeNodeCollection c, UltraTree root = null) { inner = c; tree = root; }
        public int Count => inner.Count;
        public UltraTreeNode this[int i] => (UltraTreeNode)inner[i];
        public UltraTreeNode this[string key] => (UltraTreeNode)(inner.Find(key, false) is TreeNode[] f && f.Length > 0 ? f[0] : null);
        public UltraTreeNode Add(UltraTreeNode node) { inner.Add(node); node.ShowImage(); return node; }
        public UltraTreeNode Add(string key) => Add(key, key);
        public UltraTreeNode Add(string key, string text) => Add(new UltraTreeNode(key, text));
        public void Clear() { inner.Clear(); if (tree != null) { tree.Hidden.RemoveAll(h => h.hiddenParent == null); tree.hiddenSelected = null; } }
        // A copy, so that hiding nodes while walking them misses none.
        public IEnumerator GetEnumerator() => new ArrayList(inner).GetEnumerator();
    }

    public class UltraTreeNode : TreeNode
    {
        CheckState state; bool visible = true, enabled = true; TreeNodeCollection hiddenFrom; int hiddenAt; internal UltraTreeNode hiddenParent;
        public UltraTreeNode() { LeftImages = new ImagesCollection(this); }
        public UltraTreeNode(string key, string text) : this() { Name = key ?? ""; Text = text; }
        public string Key { get => Name; set => Name = value ?? ""; }
        public new TreeNodesCollection Nodes => new TreeNodesCollection(base.Nodes);
        public new UltraTreeNode Parent => base.Parent as UltraTreeNode ?? hiddenParent;
        public bool HasNodes => base.Nodes.Count > 0;
        public object ListObject { get; internal set; }
        public ImagesCollection LeftImages { get; }
        internal void ShowImage() { if (TreeView is UltraTree t) ImageIndex = SelectedImageIndex = t.ImageFor(LeftImages.First); }
        public bool Expanded { get => IsExpanded; set { if (value) Expand(); else Collapse(); } }
        public bool Enabled { get => enabled; set { enabled = value; ForeColor = value ? Color.Empty : SystemColors.GrayText; } }
        public bool Selected
        {
            get => TreeView != null && TreeView.SelectedNode == this;
            set { if (TreeView != null) TreeView.SelectedNode = value ? this : TreeView.SelectedNode == this ? null : TreeView.SelectedNode; }
        }
        public CheckState CheckedState
        {
            get => state;
            set
            {
                if (state == value) return;
                if (TreeView is UltraTree t && !t.RaiseBeforeCheck()) return;
                state = value;
                if (Checked != (value == CheckState.Checked)) { var t2 = TreeView as UltraTree; if (t2 != null) t2.syncing++; Checked = value == CheckState.Checked; if (t2 != null) t2.syncing--; }
                (TreeView as UltraTree)?.RaiseAfterCheck(this);
            }
        }
        public bool Visible
        {
            get => visible;
            set
            {
                if (visible == value) return;
                visible = value;
                // A hidden node leaves the TreeView; the tree keeps it for GetNodeByKey.
                if (!value && TreeView is UltraTree t) { if (t.SelectedNode == this) t.hiddenSelected = this; hiddenParent = base.Parent as UltraTreeNode; hiddenFrom = base.Parent != null ? base.Parent.Nodes : t.Nodes_; hiddenAt = Index; t.Hidden.Add(this); base.Remove(); }
                else if (value && hiddenFrom != null) { hiddenFrom.Insert(Math.Min(hiddenAt, hiddenFrom.Count), this); (TreeView as UltraTree)?.Hidden.Remove(this); hiddenFrom = null; hiddenParent = null; }
            }
        }
        // A hidden node keeps its path under its old parent.
        public new string FullPath => TreeView == null && hiddenParent != null ? hiddenParent.FullPath + "\\" + Text : base.FullPath;
        public void BringIntoView() => EnsureVisible();
        internal void SyncFromCheckBox() => CheckedState = Checked ? CheckState.Checked : CheckState.Unchecked;
    }

    public class UltraTree : TreeView, ISupportInitialize
    {
        internal int syncing;
        internal readonly List<UltraTreeNode> Hidden = new List<UltraTreeNode>();
        internal UltraTreeNode hiddenSelected;
        internal TreeNodeCollection Nodes_ => base.Nodes;
        object dataSource; string dataMember;
        public UltraTree() { HideSelection = false; }
        readonly Dictionary<Image, int> images = new Dictionary<Image, int>();
        internal int ImageFor(Image img)
        {
            if (img == null && ImageList == null) return -1;
            if (ImageList == null) { ImageList = new ImageList { ColorDepth = ColorDepth.Depth32Bit }; ImageList.Images.Add(new Bitmap(16, 16)); }
            if (img == null) return 0;
            if (!images.TryGetValue(img, out int i)) { images[img] = i = ImageList.Images.Count; ImageList.Images.Add(img); }
            return i;
        }
        public new TreeNodesCollection Nodes => new TreeNodesCollection(base.Nodes, this);
        /// <summary>
        /// SelectedNodes holds at most one node here, either the TreeView's selected node or a
        /// selected node that has since been hidden, unlike UltraTree, which can select several
        /// nodes.
        /// </summary>
        public SelectedNodesCollection SelectedNodes { get { var s = new SelectedNodesCollection(); if ((SelectedNode ?? hiddenSelected) is UltraTreeNode n) s.Add(n); return s; } }
        /// <summary>
        /// NodeStyle CheckBoxTriState gives only the two-state TreeView check boxes in this stub,
        /// so an Indeterminate CheckedState shows as unchecked, and OptionButton shows no box at
        /// all, unlike UltraTree, which draws a third check state and option buttons;
        /// ShowExpansionIndicator is stored but never read.
        /// </summary>
        public Override Override { get => ovr; set { ovr = value ?? new Override(); CheckBoxes = ovr.NodeStyle == NodeStyle.CheckBox || ovr.NodeStyle == NodeStyle.CheckBoxTriState; } }
        Override ovr = new Override();
        /// <summary>
        /// ViewStyle, Appearance, BorderStyle, NodeConnectorStyle, NodeConnectorColor and
        /// ImageTransparentColor are only stored and change nothing on screen in this stub, whereas
        /// UltraTree draws with them.
        /// </summary>
        public ViewStyle ViewStyle { get; set; }
        public Appearance Appearance { get; set; }
        public new UIElementBorderStyle BorderStyle { get; set; }
        public NodeConnectorStyle NodeConnectorStyle { get; set; }
        public Color NodeConnectorColor { get; set; }
        public Color ImageTransparentColor { get; set; }

        public event BeforeCheckEventHandler BeforeCheck;
        public event AfterNodeChangedEventHandler AfterCheck;
        public new event AfterNodeSelectEventHandler AfterSelect;

        internal bool RaiseBeforeCheck() { var e = new BeforeCheckEventArgs(); BeforeCheck?.Invoke(this, e); return !e.Cancel; }
        internal void RaiseAfterCheck(UltraTreeNode n) => AfterCheck?.Invoke(this, new NodeEventArgs(n));

        protected override void OnBeforeCheck(TreeViewCancelEventArgs e)
        {
            base.OnBeforeCheck(e);
            if (syncing == 0 && e.Node is UltraTreeNode n && (!n.Enabled || !RaiseBeforeCheck())) e.Cancel = true;
        }
        protected override void OnAfterCheck(TreeViewEventArgs e)
        {
            base.OnAfterCheck(e);
            if (syncing == 0 && e.Node is UltraTreeNode n) { var h = BeforeCheck; BeforeCheck = null; try { n.SyncFromCheckBox(); } finally { BeforeCheck = h; } }
        }
        protected override void OnBeforeSelect(TreeViewCancelEventArgs e) { base.OnBeforeSelect(e); if (e.Node is UltraTreeNode n && !n.Enabled) e.Cancel = true; }
        protected override void OnAfterSelect(TreeViewEventArgs e) { hiddenSelected = null; base.OnAfterSelect(e); AfterSelect?.Invoke(this, new SelectEventArgs(SelectedNodes)); }
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button == MouseButtons.Right && GetNodeAt(e.Location) is TreeNode n) SelectedNode = n;
        }

        public UltraTreeNode GetNodeByKey(string key)
        {
            var f = base.Nodes.Find(key ?? "", true).ToList();
            foreach (var h in Hidden) if (h.hiddenParent == null || h.hiddenParent.TreeView == this) { if (h.Name == key) f.Add(h); f.AddRange(((TreeNode)h).Nodes.Find(key ?? "", true)); }
            return f.FirstOrDefault() as UltraTreeNode;
        }
        public UltraTreeNode GetNodeFromPoint(Point p) => GetNodeAt(p) as UltraTreeNode;

        public object DataSource { get => dataSource; set { dataSource = value; Bind(); } }
        public string DataMember { get => dataMember; set { dataMember = value; Bind(); } }
        void Bind()
        {
            DataView view = dataSource as DataView ?? (dataSource as DataTable)?.DefaultView;
            if (view == null && dataSource is DataSet ds && !string.IsNullOrEmpty(dataMember) && ds.Tables.Contains(dataMember)) view = ds.Tables[dataMember].DefaultView;
            if (view == null) return;
            BeginUpdate(); base.Nodes.Clear(); Hidden.Clear(); AddRows(base.Nodes, view); EndUpdate();
        }
        static void AddRows(TreeNodeCollection nodes, DataView view)
        {
            foreach (DataRowView row in view)
            {
                var n = new UltraTreeNode(null, Convert.ToString(row[0])) { ListObject = row };
                nodes.Add(n);
                foreach (DataRelation rel in view.Table.ChildRelations) AddRows(((TreeNode)n).Nodes, row.CreateChildView(rel));
            }
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
