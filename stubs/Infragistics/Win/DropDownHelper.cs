// Part of the Infragistics stand-in: what the stand-ins' own drop-downs do once they have closed.
using System;
using System.Reflection;
using System.Windows.Forms;

namespace Infragistics.Win
{
    internal static class DropDownHelper
    {
        // Lets go of the keyboard, which Mono's drop-down keeps after Close until the next click elsewhere, and disposes the
        // drop-down once its Closed handling is done, so that no double buffer of its is left to a finalizer at exit.
        internal static void Release(ToolStripDropDown drop)
        {
            typeof(ToolStrip).GetProperty("KeyboardActive", BindingFlags.NonPublic | BindingFlags.Instance)?.SetValue(drop, false);
            drop.BeginInvoke(new Action(drop.Dispose));
        }
    }
}
