using System;
using System.Linq;
using System.Windows.Forms;
using MimeRia.Infrastructure.CutServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Modules.Jobs;
using MimeRia.Modules.Jobs.Interface.Services;
using Xunit;
using Product = MimeRia.Infrastructure.Interface.BusinessEntities.Product;

namespace Jobs.Tests
{
    /// <summary>Define Bundles on an imported job: the Jobs module's command opens MimeRia.Infrastructure.CutServices's dialog, whose bundles are saved to the material list.</summary>
    [Collection("db")]
    public class BundlesTests
    {
        [Fact]
        public void BundlesAutoSortedInTheDialogAreSavedToTheMaterialList()
        {
            Job imported = ImportTests.Import("archicad.txt", null);
            var shell = new JobsTests();
            shell.RunShell(() =>
            {
                JobsWorkItem jobs = bribeLioUtility.GetiLevelWorkItem().WorkItems.Get<JobsWorkItem>("JobsWorkItem");
                jobs.PSJTree.SelectedNode = jobs.PSJTree.GetNodeByKey(shell.Refreshed(imported).Children[0].GetTreeNodeKey());
                // The adaptor that the command takes from the work item; its dialog is driven as soon as it shows, before the shell's timer answers it:
                // the product, Auto Sort by length, Save and Close.
                jobs.Items.AddNew<DefineBundlesAdaptor>("DefineBundlesAdaptor");
                var dialog = (Form)jobs.Items.FindByType<DefineBundlesPresenter>().Last().IMVPView;
                bool shown = false;
                dialog.VisibleChanged += (s, e) => shown = shown || dialog.BeginInvoke(new Action(() =>
                {
                    var tree = (TreeView)Find(dialog, "tvJobProductBundle");
                    tree.SelectedNode = tree.Nodes[0].Nodes[0];
                    dialog.BeginInvoke(new Action(() =>
                    {
                        Form sort = Application.OpenForms.OfType<FrmAutoSortOptions>().Single();
                        ((RadioButton)Find(sort, "rdbtnLength")).Checked = true;
                        ((Button)Find(sort, "btnSort")).PerformClick();
                    }));
                    ((Button)Find(dialog, "btnAutoSort")).PerformClick();
                    ((Button)Find(dialog, "btnSaveAndClose")).PerformClick();
                })) != null;
                jobs.RootWorkItem.Commands["DefineBundles"].Execute();
                Assert.True(shown);
                Product saved = jobs.Services.Get<IJobDataService>().GetProduct(shell.Refreshed(imported).Children[0]);
                // The product has no unit size set, so one piece a unit: its 2 pieces make bundles 1 and 2.
                Assert.Equal(new[] { "1:1", "2:1" }, saved.ProductCollection.Cast<Product>().Select(p => p.BundleNumber + ":" + p.ProductQuantity).OrderBy(b => b));
            });
        }

        static Control Find(Form form, string name) => form.Controls.Find(name, true)[0];
    }
}
