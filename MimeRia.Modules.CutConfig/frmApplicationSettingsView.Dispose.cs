/*
 * Releases the settings form's resources: an explicit dispose also disposes the presenter and the
 * designer component container before the base Form cleanup.
 */
namespace MimeRia.Modules.CutConfig
{
  using System.Windows.Forms;
  using Microsoft.Practices.CompositeUI.SmartParts;
  // Controls
  using Infragistics.Win.UltraWinMaskedEdit;
  using Infragistics.Win.UltraWinEditors;
  using Infragistics.Win.UltraWinTabControl;
  using Infragistics.Win.UltraWinGrid;

  public partial class frmApplicationSettingsView : Form, IApplicationSettingsView
  {
    
    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      // With disposing false (finalizer path), owned objects are skipped.
      if (disposing)
      {
        if (_presenter != null)
        {
          _presenter.Dispose();
        }
        if (components != null)
        {
          components.Dispose();
        }
      }
      // Runs on both paths, after the owned objects.
      base.Dispose(disposing);
    }
  }
}
