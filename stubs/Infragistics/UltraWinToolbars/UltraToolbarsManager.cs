// Stand-in for Infragistics.Win.UltraWinToolbars (toolbars manager, dock areas, button and popup menu tools) over ToolStrip menus.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinToolbars
{
    public enum ToolbarStyle { Default, Office2000, OfficeXP, Office2003, VisualStudio2005, Office2007, WindowsVista }
    public enum DockedPosition { Left, Right, Top, Bottom }
    public enum RuntimeCustomizationOptions { None = 0, Default = 1 }

    public class SharedProps { public string Caption { get; set; } = ""; public object Tag { get; set; } }
    public class InstanceProps { public string Caption { get; set; } }

    public class ToolClickEventArgs : EventArgs { public ToolClickEventArgs(ToolBase tool) { Tool = tool; } public ToolBase Tool { get; } }
    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);

    public abstract class ToolBase
    {
        protected ToolBase(string key) { Key = key; }
        public string Key { get; }
        public SharedProps SharedProps { get; } = new SharedProps();
        public InstanceProps InstanceProps { get; } = new InstanceProps();
        internal string Caption => InstanceProps.Caption ?? SharedProps.Caption;
        internal abstract ToolStripItem MakeItem();
    }

    public class ButtonTool : ToolBase
    {
        public ButtonTool(string key) : base(key) { }
        public event ToolClickEventHandler ToolClick;
        internal void PerformClick() => ToolClick?.Invoke(this, new ToolClickEventArgs(this));
        internal override ToolStripItem MakeItem() { var i = new ToolStripMenuItem(Caption) { Tag = this }; i.Click += (s, e) => PerformClick(); return i; }
    }

    public class ToolsCollection : List<ToolBase> { }
    public class RootToolsCollection : ToolsCollection
    {
        public ToolBase this[string key] => Find(t => t.Key == key);
    }

    public class PopupMenuTool : ToolBase
    {
        public PopupMenuTool(string key) : base(key) { }
        public ToolsCollection Tools { get; } = new ToolsCollection();
        internal ContextMenuStrip MakeMenu()
        {
            var m = new ContextMenuStrip();
            foreach (var t in Tools) m.Items.Add(t.MakeItem());
            return m;
        }
        internal override ToolStripItem MakeItem()
        {
            var i = new ToolStripMenuItem(Caption);
            foreach (var t in Tools) i.DropDownItems.Add(t.MakeItem());
            return i;
        }
    }

    public class UltraToolbarsManager : Component, ISupportInitialize, IPopupItemProvider
    {
        public UltraToolbarsManager() { }
        public UltraToolbarsManager(IContainer container) { container?.Add(this); }
        public RootToolsCollection Tools { get; } = new RootToolsCollection();
        public int DesignerFlags { get; set; }
        /// <summary>
        /// Style, LockToolbars, RuntimeCustomizationOptions and ShowFullMenusDelay are only stored
        /// and change nothing in this stub, whereas Infragistics uses them for the look and
        /// behaviour of the toolbars.
        /// </summary>
        public ToolbarStyle Style { get; set; }
        public Control DockWithinContainer { get; set; }
        public bool LockToolbars { get; set; }
        public RuntimeCustomizationOptions RuntimeCustomizationOptions { get; set; }
        public int ShowFullMenusDelay { get; set; }
        public void ShowPopup(string key, Control owner) => (Tools[key] as PopupMenuTool)?.MakeMenu().Show(owner, new Point(0, owner.Height));
        public void BeginInit() { }
        public void EndInit() { }
    }

    // The dock areas hold no toolbars here; they keep their place in the layout.
    public class UltraToolbarsDockArea : Control
    {
        DockedPosition pos;
        public DockedPosition DockedPosition
        {
            get => pos;
            set { pos = value; Dock = value == DockedPosition.Left ? DockStyle.Left : value == DockedPosition.Right ? DockStyle.Right : value == DockedPosition.Top ? DockStyle.Top : DockStyle.Bottom; }
        }
    }
}
