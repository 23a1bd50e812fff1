// Stand-in for Infragistics.Win UI elements, embeddable editors, property-change events and the base of the controls.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    public class UIElement
    {
        readonly object[] contexts;
        protected UIElement(UIElement parent, params object[] contexts) { Parent = parent; this.contexts = contexts; }
        public UIElement Parent { get; }
        public Rectangle Rect { get; set; }
        /// <summary>
        /// RectInsideBorders is simply Rect in this stub, whereas in Infragistics it is the
        /// element's rectangle less its borders.
        /// </summary>
        public Rectangle RectInsideBorders => Rect;
        public List<UIElement> ChildElements { get; } = new List<UIElement>();

        // The first context object (row, cell, column) of the given type on this element or its parents.
        public object GetContext(Type type)
        {
            for (var e = this; e != null; e = e.Parent)
                foreach (var c in e.contexts) if (type.IsInstanceOfType(c)) return c;
            return null;
        }

        public UIElement GetAncestor(Type type)
        {
            for (var e = this; e != null; e = e.Parent) if (type.IsInstanceOfType(e)) return e;
            return null;
        }
    }

    public class TextUIElement : UIElement
    {
        public TextUIElement(UIElement parent, string text) : base(parent) { Text = text; }
        public string Text { get; set; }
        public HAlign TextHAlign { get; set; }
    }

    public interface IUIElementCreationFilter
    {
        void AfterCreateChildElements(UIElement parent);
        bool BeforeCreateChildElements(UIElement parent);
    }

    // The text box that edits a cell or control.
    public class EmbeddableEditorBase
    {
        internal TextBoxBase Box;
        internal EmbeddableEditorBase(TextBoxBase box) { Box = box; }
        public bool SupportsSelectableText => Box != null;
        public int SelectionStart { get => Box.SelectionStart; set => Box.SelectionStart = value; }
        public int SelectionLength { get => Box.SelectionLength; set => Box.SelectionLength = value; }
        public string SelectedText { get => Box.SelectedText; set => Box.SelectedText = value; }
        public int TextLength => Box.TextLength;
    }

    public class EditorWithMask : EmbeddableEditorBase { internal EditorWithMask(TextBoxBase box) : base(box) { } }

    public class PropChangeInfo
    {
        internal PropChangeInfo(object source, object propId) { Source = source; PropId = propId; }
        public object Source { get; }
        public object PropId { get; }
    }

    public class PropertyChangedEventArgs : EventArgs
    {
        public PropertyChangedEventArgs(PropChangeInfo info) { ChangeInfo = info; }
        public PropChangeInfo ChangeInfo { get; }
    }

    public delegate void PropertyChangedEventHandler(object sender, PropertyChangedEventArgs e);

    public interface IUltraControl { }

    // Implemented by a component that shows a popup menu by key beside a control (the toolbars manager for UltraDropDownButton).
    public interface IPopupItemProvider { void ShowPopup(string key, Control owner); }

    // Base of the editor controls: hosts one Windows Forms control that fills it and passes its keys, clicks and text on.
    public class UltraControlBase : Control, IUltraControl, System.ComponentModel.ISupportInitialize
    {
        internal Control Inner;
        internal void Host(Control inner)
        {
            Inner = inner; inner.Dock = DockStyle.Fill; Controls.Add(inner);
            inner.KeyDown += (s, e) => OnKeyDown(e); inner.KeyUp += (s, e) => OnKeyUp(e); inner.KeyPress += (s, e) => OnKeyPress(e);
            inner.Click += (s, e) => OnClick(e); inner.DoubleClick += (s, e) => OnDoubleClick(e); inner.MouseDown += (s, e) => OnMouseDown(e);
            inner.TextChanged += (s, e) => OnTextChanged(e);
        }
        public override string Text { get => Inner?.Text ?? base.Text; set { if (Inner != null) Inner.Text = value; else base.Text = value; } }
        public override ContextMenu ContextMenu { get => base.ContextMenu; set { base.ContextMenu = value; if (Inner != null) Inner.ContextMenu = value; } }
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Inner?.Focus(); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.Layout { internal class _Ns { } }
namespace Infragistics.Win.Printing { internal class _Ns { } }
namespace Infragistics.Win.UltraWinMaskedEdit { internal class _Ns { } }
namespace Infragistics.Shared { internal class _Ns { } }
