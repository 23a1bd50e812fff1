// Stand-in for CAB: UI extension sites and the adapters that add UI elements to tool strips and menus.
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.UIElements;

namespace Microsoft.Practices.CompositeUI
{
    /// <summary>A named place (menu, tool bar, status bar) that modules add UI elements to; Clear removes what was added through it.</summary>
    public class UIExtensionSite : IEnumerable<object>
    {
        readonly IUIElementAdapter adapter;
        readonly List<object> added = new List<object>();

        internal UIExtensionSite(IUIElementAdapter adapter) { this.adapter = adapter; }

        public int Count => added.Count;

        public TElement Add<TElement>(TElement uiElement)
        {
            var element = (TElement)adapter.Add(uiElement);
            added.Add(element);
            return element;
        }

        public bool Contains(object uiElement) => added.Contains(uiElement);

        public void Remove(object uiElement)
        {
            if (!added.Remove(uiElement)) return;
            adapter.Remove(uiElement);
        }

        public void Clear()
        {
            foreach (var e in added.ToArray()) Remove(e);
        }

        public IEnumerator<object> GetEnumerator() => added.GetEnumerator();
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => GetEnumerator();
    }

    /// <summary>Sites by name; a work item sees its parents' sites too.</summary>
    public class UIExtensionSiteCollection
    {
        readonly WorkItem owner;
        readonly Dictionary<string, UIExtensionSite> sites = new Dictionary<string, UIExtensionSite>();

        internal UIExtensionSiteCollection(WorkItem owner) { this.owner = owner; }

        public UIExtensionSite this[string siteName] => Find(siteName) ?? throw new KeyNotFoundException("No UI extension site is registered as " + siteName + ".");

        public bool Contains(string siteName) => Find(siteName) != null;

        UIExtensionSite Find(string name)
        {
            for (var w = owner; w != null; w = w.Parent)
                if (w.UIExtensionSites.sites.TryGetValue(name, out UIExtensionSite s)) return s;
            return null;
        }

        /// <summary>Registers a UI element (tool strip, menu item...) as a site, through the adapter factory catalog service.</summary>
        public void RegisterSite(string siteName, object uiElement)
        {
            var factory = owner.Services.Get<IUIElementAdapterFactoryCatalog>(true).GetFactory(uiElement);
            RegisterSite(siteName, factory.GetAdapter(uiElement));
        }

        public void RegisterSite(string siteName, IUIElementAdapter adapter)
        {
            if (sites.ContainsKey(siteName)) throw new ArgumentException("A UI extension site is already registered as " + siteName + ".", nameof(siteName));
            sites.Add(siteName, new UIExtensionSite(adapter));
        }

        public void UnregisterSite(string siteName) => sites.Remove(siteName);
    }
}

namespace Microsoft.Practices.CompositeUI.UIElements
{
    /// <summary>Adds UI elements to one UI element and removes them.</summary>
    public interface IUIElementAdapter
    {
        object Add(object uiElement);
        void Remove(object uiElement);
    }

    public interface IUIElementAdapterFactory
    {
        bool Supports(object uiElement);
        IUIElementAdapter GetAdapter(object uiElement);
    }

    public interface IUIElementAdapterFactoryCatalog
    {
        void RegisterFactory(IUIElementAdapterFactory factory);
        IUIElementAdapterFactory GetFactory(object uiElement);
    }

    /// <summary>The factories in order of registration; the last that supports an element serves it.</summary>
    public class UIElementAdapterFactoryCatalog : IUIElementAdapterFactoryCatalog
    {
        readonly List<IUIElementAdapterFactory> factories = new List<IUIElementAdapterFactory>();

        public void RegisterFactory(IUIElementAdapterFactory factory) => factories.Add(factory);

        public IUIElementAdapterFactory GetFactory(object uiElement)
        {
            for (int i = factories.Count - 1; i >= 0; i--)
                if (factories[i].Supports(uiElement)) return factories[i];
            throw new ArgumentException("No UI element adapter factory supports " + uiElement?.GetType().FullName + ".", nameof(uiElement));
        }
    }
}

namespace Microsoft.Practices.CompositeUI.Menus
{
    /// <summary>Sites on tool strips (menu, tool and status strips), drop-down items (menus) and their item collections.</summary>
    public class ToolStripUIAdapterFactory : IUIElementAdapterFactory
    {
        public bool Supports(object uiElement) => uiElement is ToolStrip || uiElement is ToolStripDropDownItem || uiElement is ToolStripItemCollection;

        public IUIElementAdapter GetAdapter(object uiElement)
        {
            if (uiElement is ToolStrip strip) return new ToolStripItemCollectionUIAdapter(strip.Items);
            if (uiElement is ToolStripDropDownItem item) return new ToolStripItemCollectionUIAdapter(item.DropDownItems);
            if (uiElement is ToolStripItemCollection items) return new ToolStripItemCollectionUIAdapter(items);
            throw new ArgumentException("Not a tool strip element.", nameof(uiElement));
        }
    }

    /// <summary>Appends tool strip items to a collection.</summary>
    public class ToolStripItemCollectionUIAdapter : IUIElementAdapter
    {
        readonly ToolStripItemCollection items;

        public ToolStripItemCollectionUIAdapter(ToolStripItemCollection items) { this.items = items; }

        public object Add(object uiElement)
        {
            items.Add((ToolStripItem)uiElement);
            return uiElement;
        }

        public void Remove(object uiElement) => items.Remove((ToolStripItem)uiElement);
    }
}
