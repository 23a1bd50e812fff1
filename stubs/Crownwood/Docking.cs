// Stand-in for the Crownwood Magic Library docking manager: docks each content's control on a side of its container.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Crownwood.Magic.Common
{
    public enum VisualStyle { IDE, Plain }
}

namespace Crownwood.Magic.Docking
{
    public enum State { Floating, DockTop, DockBottom, DockLeft, DockRight }

    public class Content
    {
        public Content(Control control, string title) { Control = control; Title = title; }
        public Control Control { get; }
        public string Title { get; set; }
        public bool CloseButton { get; set; } = true;
        public bool HideButton { get; set; } = true;
        public Size DisplaySize { get; set; }
        public Size AutoHideSize { get; set; }
    }

    public class ContentCollection : List<Content>
    {
        public Content Add(Control control, string title)
        {
            var c = new Content(control, title);
            Add(c);
            return c;
        }
    }

    public class DockingManager
    {
        private readonly ContainerControl _container;
        public DockingManager(ContainerControl container, Common.VisualStyle style) { _container = container; }
        public ContentCollection Contents { get; } = new ContentCollection();

        public void AddContentWithState(Content content, State state)
        {
            Control c = content.Control;
            // Where Crownwood wraps content in a titled window with hide and close buttons, this
            // stub docks the bare control, and Floating only undocks it in place.
            c.Dock = state == State.DockLeft ? DockStyle.Left : state == State.DockTop ? DockStyle.Top
                : state == State.DockBottom ? DockStyle.Bottom : state == State.DockRight ? DockStyle.Right : DockStyle.None;
            if (!content.DisplaySize.IsEmpty) c.Size = content.DisplaySize;
            if (c.Parent != _container) _container.Controls.Add(c);
            c.Visible = true;
        }

        public void HideAllWindowContents()
        {
            foreach (Content c in Contents) c.Control.Visible = false;
        }
    }
}
