/*
 * Work item type with no members of its own; all behavior comes from bribeLioWorkItem.
 */
using Infragistics.Practices.CompositeUI.WinForms;
using Infragistics.Win.UltraWinTabbedMdi;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.CutOptimizer
{
    public class ManualCutPatternWorkItem : bribeLioWorkItem
    {
    }
}
