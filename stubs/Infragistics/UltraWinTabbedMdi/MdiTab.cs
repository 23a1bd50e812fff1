// Stand-in for Infragistics.Win.UltraWinTabbedMdi: the tab, its settings and events that the tabbed MDI workspace raises.
using System;
using Infragistics.Win;
using Infragistics.Win.UltraWinTabs;

namespace Infragistics.Win.UltraWinTabbedMdi
{
    public enum MdiClientBorderStyle { Default, None, Solid, Inset }
    public enum ViewStyle { Default, Standard, Office2003, VisualStudio2005, Office2007 }

    /// <summary>
    /// These settings are only stored in this stub, whereas the real tabbed MDI manager applies
    /// them to its tabs.
    /// </summary>
    public class MdiTabSettings { public DefaultableBoolean AllowClose { get; set; } public int TabWidth { get; set; } public Appearance HotTrackTabAppearance { get; set; } }
    public class MdiTabGroupSettings
    {
        public DefaultableBoolean ShowCloseButton { get; set; }
        public Margins TabAreaMargins { get; } = new Margins();
        public TabOrientation TabOrientation { get; set; }
    }
    public class MdiTab
    {
        internal MdiTab(object smartPart) { SmartPart = smartPart; }
        public object SmartPart { get; }
        public MdiTabSettings Settings { get; } = new MdiTabSettings();
    }
    public class MdiTabEventArgs : EventArgs { public MdiTabEventArgs(MdiTab tab) { Tab = tab; } public MdiTab Tab { get; } }
    public delegate void MdiTabEventHandler(object sender, MdiTabEventArgs e);
}
