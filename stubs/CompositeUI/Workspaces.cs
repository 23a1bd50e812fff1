// Stand-in for CAB: the workspace contract (IWorkspace, smart part infos) and the composer that workspace controls build on.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;

namespace Microsoft.Practices.CompositeUI.SmartParts
{
    public interface ISmartPartInfo
    {
        string Title { get; set; }
        string Description { get; set; }
    }

    public class SmartPartInfo : Component, ISmartPartInfo
    {
        public SmartPartInfo() { }
        public SmartPartInfo(string title, string description) { Title = title; Description = description; }
        public string Title { get; set; }
        public string Description { get; set; }
    }

    public interface ISmartPartInfoProvider
    {
        ISmartPartInfo GetSmartPartInfo(Type smartPartInfoType);
    }

    /// <summary>Holds infos for a smart part (designer component); answers the first that fits the asked type.</summary>
    public class SmartPartInfoProvider : Component, ISmartPartInfoProvider
    {
        public List<ISmartPartInfo> Items { get; } = new List<ISmartPartInfo>();
        public ISmartPartInfo GetSmartPartInfo(Type smartPartInfoType) => Items.Find(smartPartInfoType.IsInstanceOfType);
    }

    public class WorkspaceEventArgs : EventArgs
    {
        public WorkspaceEventArgs(object smartPart) { SmartPart = smartPart; }
        public object SmartPart { get; }
    }

    public class WorkspaceCancelEventArgs : CancelEventArgs
    {
        public WorkspaceCancelEventArgs(object smartPart) { SmartPart = smartPart; }
        public object SmartPart { get; }
    }

    /// <summary>A place that shows smart parts. Hide keeps a part in SmartParts; Close removes it.</summary>
    public interface IWorkspace
    {
        event EventHandler<WorkspaceEventArgs> SmartPartActivated;
        event EventHandler<WorkspaceCancelEventArgs> SmartPartClosing;
        ReadOnlyCollection<object> SmartParts { get; }
        object ActiveSmartPart { get; }
        void Show(object smartPart);
        void Show(object smartPart, ISmartPartInfo smartPartInfo);
        void Hide(object smartPart);
        void Activate(object smartPart);
        void Close(object smartPart);
    }

    /// <summary>
    /// What a workspace control does on screen; WorkspaceComposer calls these and keeps the book-keeping.
    /// OnShow is called once per part (until closed); OnActivate must also bring a hidden part back.
    /// </summary>
    public interface IComposableWorkspace<TSmartPart, TSmartPartInfo> : IWorkspace
        where TSmartPartInfo : ISmartPartInfo, new()
    {
        void OnShow(TSmartPart smartPart, TSmartPartInfo smartPartInfo);
        void OnApplySmartPartInfo(TSmartPart smartPart, TSmartPartInfo smartPartInfo);
        void OnHide(TSmartPart smartPart);
        void OnActivate(TSmartPart smartPart);
        void OnClose(TSmartPart smartPart);
        void RaiseSmartPartActivated(WorkspaceEventArgs e);
        void RaiseSmartPartClosing(WorkspaceCancelEventArgs e);
    }

    /// <summary>
    /// Implements IWorkspace for a workspace control: the control forwards its IWorkspace members here,
    /// and calls SetActiveSmartPart / ForceClose when the user activates or closes a part on screen.
    /// </summary>
    public class WorkspaceComposer<TSmartPart, TSmartPartInfo> where TSmartPartInfo : ISmartPartInfo, new()
    {
        readonly IComposableWorkspace<TSmartPart, TSmartPartInfo> owner;
        readonly List<object> parts = new List<object>();

        public WorkspaceComposer(IComposableWorkspace<TSmartPart, TSmartPartInfo> owner) { this.owner = owner; }

        public ReadOnlyCollection<object> SmartParts => new List<object>(parts).AsReadOnly();
        public object ActiveSmartPart { get; private set; }

        public void Show(object smartPart) => Show(smartPart, null);

        public void Show(object smartPart, ISmartPartInfo smartPartInfo)
        {
            TSmartPart part = Check(smartPart, false);
            if (parts.Contains(smartPart))
            {
                if (smartPartInfo != null) owner.OnApplySmartPartInfo(part, Convert(smartPart, smartPartInfo));
            }
            else
            {
                parts.Add(smartPart);
                if (smartPart is Component c) c.Disposed += (s, e) => Remove(s);
                owner.OnShow(part, Convert(smartPart, smartPartInfo));
            }
            Activate(smartPart);
        }

        public void Hide(object smartPart)
        {
            owner.OnHide(Check(smartPart, true));
            if (ActiveSmartPart == smartPart) ActiveSmartPart = null;
        }

        public void Activate(object smartPart)
        {
            owner.OnActivate(Check(smartPart, true));
            SetActiveSmartPart(smartPart);
        }

        public void Close(object smartPart)
        {
            Check(smartPart, true);
            var e = new WorkspaceCancelEventArgs(smartPart);
            owner.RaiseSmartPartClosing(e);
            if (!e.Cancel) ForceClose(smartPart);
        }

        /// <summary>Closes without asking (the part is already going away on screen).</summary>
        public void ForceClose(object smartPart)
        {
            if (!parts.Contains(smartPart)) return;
            owner.OnClose((TSmartPart)smartPart);
            Remove(smartPart);
        }

        public void SetActiveSmartPart(object smartPart)
        {
            ActiveSmartPart = smartPart;
            if (smartPart != null) owner.RaiseSmartPartActivated(new WorkspaceEventArgs(smartPart));
        }

        void Remove(object smartPart)
        {
            parts.Remove(smartPart);
            if (ActiveSmartPart == smartPart) ActiveSmartPart = null;
        }

        TSmartPart Check(object smartPart, bool mustBeShown)
        {
            if (smartPart == null) throw new ArgumentNullException(nameof(smartPart));
            if (!(smartPart is TSmartPart)) throw new ArgumentException("The smart part is not a " + typeof(TSmartPart).Name + ".", nameof(smartPart));
            if (mustBeShown && !parts.Contains(smartPart)) throw new ArgumentException("The smart part is not in this workspace.", nameof(smartPart));
            return (TSmartPart)smartPart;
        }

        /// <summary>The info to use: the given one, else the part's own provider's, else a blank one; copied into TSmartPartInfo when of another type.</summary>
        static TSmartPartInfo Convert(object smartPart, ISmartPartInfo info)
        {
            if (info == null && smartPart is ISmartPartInfoProvider p) info = p.GetSmartPartInfo(typeof(TSmartPartInfo)) ?? p.GetSmartPartInfo(typeof(ISmartPartInfo));
            if (info is TSmartPartInfo t) return t;
            var result = new TSmartPartInfo();
            if (info != null) { result.Title = info.Title; result.Description = info.Description; }
            return result;
        }
    }
}
