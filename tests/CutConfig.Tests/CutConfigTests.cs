/*
 * Drives the CutConfig module's settings dialogs end to end. Each test builds a root work item
 * holding the shell's services and the loaded module, then opens the settings dialog modally
 * through the module's menu handler. It edits private controls reached by reflection and invokes
 * their click handlers, then checks what was stored by reloading config values or by querying the
 * database directly. Modal dialogs are driven from Windows Forms timers, which tick inside the
 * dialog's own message loop, so the acting code runs while ShowDialog blocks and then closes the
 * form. A recording message box lets refusals be asserted by their text.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using DataLayer.Tests;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.CutConfig;
using MimeRia.Modules.CutConfig.Helper;
using Xunit;

namespace CutConfig.Tests
{
    /// <summary>Answers every message with Answer, and keeps the last text.</summary>
    class TestMessageBox : IiLevelMessageBoxService
    {
        /// <summary>
        /// Tests can change this to choose which button every message appears to be answered with.
        /// </summary>
        public DialogResult Answer = DialogResult.OK;
        public string Last;
        DialogResult Show(string text) { Last = text; return Answer; }
        public DialogResult ShowDialog(string m) => Show(m);
        public DialogResult ShowDialog(string m, DisplayOption o) => Show(m);
        public DialogResult ShowDialog(string m, DisplayOption o, string t) => Show(m);
        public DialogResult ShowDialogForMessageId(string id) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, DisplayOption o) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, DisplayOption o, string t) => Show(id);
        /// <summary>
        /// Overloads taking a parameter record it after the id, separated by a space, so
        /// Assert.Contains can match either part. The five-argument overload keeps only the first
        /// parameter.
        /// </summary>
        public DialogResult ShowDialogForMessageId(string id, string p) => Show(id + " " + p);
        public DialogResult ShowDialogForMessageId(string id, string p, DisplayOption o) => Show(id + " " + p);
        public DialogResult ShowDialogForMessageId(string id, string p, DisplayOption o, string t) => Show(id + " " + p);
        public DialogResult ShowDialogForMessageId(string id, string p, string p2, DisplayOption o, string t) => Show(id + " " + p);
    }

    /// <summary>
    /// Tests in the "db" collection share one database, so they run one at a time, and xunit hands
    /// each test class the collection's DbFixture.
    /// </summary>
    [Collection("db")]
    public class CutConfigTests
    {
        /// <summary>
        /// Includes non-public members because the dialogs' controls and handlers are private
        /// fields and methods.
        /// </summary>
        const BindingFlags Any = BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic;
        readonly TestMessageBox box = new TestMessageBox();
        readonly WorkItem root = new WorkItem();
        readonly CutConfigWorkItem cutConfig;

        /// <summary>The shell's services on a root work item, then the module loaded as the catalog loads it.</summary>
        public CutConfigTests(DbFixture db)
        {
            Util.SetUserId("1", "Administrator");
            ConfigValueFacade.GetInstance().LoadConfig();
            var adapters = new Microsoft.Practices.CompositeUI.Commands.CommandAdapterMapService();
            adapters.Register(typeof(ToolStripItem), typeof(Microsoft.Practices.CompositeUI.WinForms.ToolStripItemCommandAdapter));
            root.Services.Add<Microsoft.Practices.CompositeUI.Commands.ICommandAdapterMapService>(adapters);
            var sites = new Microsoft.Practices.CompositeUI.UIElements.UIElementAdapterFactoryCatalog();
            sites.RegisterFactory(new Microsoft.Practices.CompositeUI.Menus.ToolStripUIAdapterFactory());
            root.Services.Add<Microsoft.Practices.CompositeUI.UIElements.IUIElementAdapterFactoryCatalog>(sites);
            var tools = new ToolStripMenuItem("Tools");
            new MenuStrip().Items.Add(tools);
            root.UIExtensionSites.RegisterSite("Tools", tools);
            root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
            // The recording box replaces the real message box service, so every message the module
            // shows ends up in box.Last.
            root.Services.Add<IiLevelMessageBoxService>(box);
            root.Services.AddNew<EventBrokerService, IEventBrokerService>();
            root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
            root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>();
            root.Services.AddNew<bribeLioCutConfigService, RenvoRaConfigService>();
            root.Services.AddNew<bribeLioShellService, IiLevelShellService>();
            root.Services.AddNew<bribeLioValidationService, IiLevelValidationService>();
            root.Items.AddNew<MimeRia.Modules.CutConfig.Module>().Load();
            // Looked up only after Load, because the CutConfig work item is fetched by its id from
            // the child work items of the bribeLioWorkItem service.
            cutConfig = root.Services.Get<bribeLioWorkItem>().WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem");
        }

        T View<T>(string id) => cutConfig.SmartParts.Get<T>(id);
        static object Field(object o, string name)
        {
            // Walks up the base types because a field declared in a base form is not found with
            // these flags on the derived type. A name that no type in the chain declares ends in a
            // NullReferenceException once BaseType gives null.
            for (Type t = o.GetType(); ; t = t.BaseType)
                if (t.GetField(name, Any) != null) return t.GetField(name, Any).GetValue(o);
        }
        /// <summary>
        /// Every handler invoked this way is passed a null sender and EventArgs.Empty, matching an
        /// event handler's signature.
        /// </summary>
        static void Call(object o, string name) => o.GetType().GetMethod(name, Any).Invoke(o, new object[] { null, EventArgs.Empty });
        static string Stored(string key)
        {
            // Reloads the config values and reads them through a new service instance rather than
            // the one on the root work item. The assertion therefore sees the reloaded value, not
            // an object the dialog edited in memory.
            ConfigValueFacade.GetInstance().LoadConfig();
            return new bribeLioCutConfigService().GetConfigValue(key).NewValue;
        }

        /// <summary>Shows the smart part as show does (a modal dialog) and does act in it; the dialog is closed after.</summary>
        void Modal<T>(string id, Action show, Action<T> act) where T : Form
        {
            T form = View<T>(id);
            Exception error = null;
            // The Windows Forms timer ticks through this thread's message loop, which the modal
            // dialog keeps pumping, so the tick fires while show blocks. The timer must be started
            // before show, which returns only when the dialog closes.
            var timer = new Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                // Stopped first so that act runs only once, even when act itself opens a nested
                // modal dialog that keeps pumping ticks.
                timer.Stop();
                try { act(form); }
                catch (TargetInvocationException x) { error = x.InnerException; }
                catch (Exception x) { error = x; }
                // act may already have closed the form; closing it otherwise ends the modal loop
                // so that show returns.
                if (form.Visible) form.Close();
            };
            timer.Start();
            show();
            // Failures inside act, assertions included, are caught in the tick handler and
            // rethrown here after show returns, so they fail the test from the test's own call
            // stack.
            if (error != null) throw new Exception(error.Message, error);
        }

        /// <summary>The settings dialog as the Settings menu command opens it.</summary>
        void Settings(Action<frmApplicationSettingsView> act) =>
            Modal("ApplicationSettingsView", () => cutConfig.CutConfigSettingsHandler(null, EventArgs.Empty), act);

        static object Sql(string sql, params object[] values)
        {
            // Opens a new connection for each statement.
            using (var c = new SqlConnection(Config.Dsn))
            using (var cmd = new SqlCommand(sql, c))
            {
                // Values bind positionally as @p0, @p1 and so on, so the SQL text must use those
                // names in that order.
                for (int i = 0; i < values.Length; i++) cmd.Parameters.AddWithValue("@p" + i, values[i]);
                c.Open();
                return cmd.ExecuteScalar();
            }
        }

        /// <summary>Accepts the file dialog, once it shows, with that file.</summary>
        static void Answer(FileDialog dialog, string file)
        {
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // Polled every 100 ms. Until the combo box is visible the dialog is not yet shown,
                // so the tick just returns. Callers start this before the click that opens the
                // dialog, because that click blocks.
                if (!((Control)Field(dialog, "fileNameComboBox")).Visible) return;
                timer.Stop();
                ((Control)Field(dialog, "fileNameComboBox")).Text = file;
                ((Button)Field(dialog, "openSaveButton")).PerformClick();
            };
            timer.Start();
        }

        [Fact]
        public void SettingsOkSavesEverySettingAndTellsTheOthers()
        {
            bool told = false;
            // The flag can only be set by the event broker publishing the config-changed topic, so
            // it proves that OK notified subscribers.
            root.Services.Get<IEventBrokerService>().Subscribe("topic://bribeLioEventBroker/ConfigValuesChanged", new EventHandler((s, e) => told = true));
            Settings(f => { ((Control)Field(f, "txtGuaranteedMinimumLength")).Text = "37"; Call(f, "btnOK_Click"); });
            Assert.True(told);
            Assert.Equal("37", Stored("GuaranteedMinimumLengthInches"));
        }

        [Fact]
        public void CancelDropsTheEditsAndRestoreDefaultsStoresTheDefaults()
        {
            Settings(f => { ((Control)Field(f, "txtGuaranteedMinimumLength")).Text = "55"; Call(f, "btnOK_Click"); });
            // Cancel after typing 99 must leave the 55 saved by the previous OK.
            Settings(f => { ((Control)Field(f, "txtGuaranteedMinimumLength")).Text = "99"; Call(f, "btnCancel_Click"); });
            Assert.Equal("55", Stored("GuaranteedMinimumLengthInches"));
            // The expected default is read from the Tag of the key's Configs member, the same
            // value RestoreDefaults is expected to put into the text box.
            string shown = null, defaultValue = Configs.GuaranteedMinimumLengthInches.Tag as string;
            Settings(f =>
            {
                Assert.Equal("55", ((Control)Field(f, "txtGuaranteedMinimumLength")).Text);
                Call(f, "btnRestoreDefaults_Click");
                shown = ((Control)Field(f, "txtGuaranteedMinimumLength")).Text;
                Call(f, "btnOK_Click");
            });
            Assert.Equal(defaultValue, shown);
            Assert.Equal(defaultValue, Stored("GuaranteedMinimumLengthInches"));
        }

        [Fact]
        public void ProductSettingsAreStoredWithTheirSeriesLinesAndGroupings()
        {
            // Emptying the table leaves the inserted series as the only one, so row 0 of the unit
            // size grid is expected to be it.
            Sql("DELETE FROM [ProductSeries]");
            // SCOPE_IDENTITY returns a numeric value, which ExecuteScalar gives back as a decimal,
            // hence the conversion.
            int id = Convert.ToInt32(Sql("INSERT INTO [ProductSeries]([ProductSeries],[ProductWidth],[DefaultValue],[UserValue]) VALUES('TJI 110',1.75,10,10); SELECT SCOPE_IDENTITY()"));
            Settings(f =>
            {
                ((DataGridView)Field(f, "grdUnitSize")).Rows[0].Cells["Value"].Value = 14;
                ((Infragistics.Win.UltraWinEditors.UltraComboEditor)Field(f, "cbMicrollamLVL")).SelectedIndex = 0;
                ((Infragistics.Win.UltraWinEditors.UltraCheckEditor)Field(f, "ckbxMicrollam")).CheckedValue = true;
                Call(f, "btnOK_Click");
            });
            Assert.Equal(14, Convert.ToInt32(Sql("SELECT [UserValue] FROM [ProductSeries] WHERE [ProductSeriesID]=@p0", id)));
            Assert.Equal("TJIJoist", Sql("SELECT [Dimension] FROM [ProductGrouping] WHERE [ProductGroupingID]=200"));
            Assert.True(Convert.ToBoolean(Sql("SELECT [BlockingPanelOptions] FROM [ProductGrouping] WHERE [ProductGroupingID]=200")));
        }

        [Fact]
        public void APickListChoiceIsStoredInItsOrder()
        {
            string chosen = null;
            Settings(f =>
            {
                var steps = ((MimeRia.Modules.CutConfig.Views.User_Control.CntrlCollisionSteps)Field(f, "cntrlCollisionStepsPlotLabel")).LVCollisionSteps;
                // Checks only the last item and unchecks the rest, so the stored value should be
                // that single name.
                foreach (ListViewItem item in steps.Items) item.Checked = item.Index == steps.Items.Count - 1;
                chosen = steps.Items[steps.Items.Count - 1].Text;
                Call(f, "BtnOKCollisionPlot_Click");
                Call(f, "btnOK_Click");
            });
            Assert.Equal(chosen, Stored("PlotLabelCollisionSteps"));
            Settings(f =>
            {
                var steps = ((MimeRia.Modules.CutConfig.Views.User_Control.CntrlCollisionSteps)Field(f, "cntrlCollisionStepsPlotLabel")).LVCollisionSteps;
                Assert.Equal(new[] { chosen }, steps.CheckedItems.Cast<ListViewItem>().Select(i => i.Text));
            });
        }

        [Fact]
        public void StoredStepsWithANameThisListLacksLoadWithTheKnownOnesChecked()
        {
            // The stored value is set on the in-memory service before the dialog opens. "AltLabel"
            // is absent from the list, and the test expects it to be dropped while the names the
            // list knows stay checked.
            root.Services.Get<RenvoRaConfigService>().GetConfigValue("PlotLabelCollisionSteps").NewValue = "AltLabel,Move,Truncate";
            string[] shown = null;
            Settings(f =>
            {
                var steps = ((MimeRia.Modules.CutConfig.Views.User_Control.CntrlCollisionSteps)Field(f, "cntrlCollisionStepsPlotLabel")).LVCollisionSteps;
                shown = steps.CheckedItems.Cast<ListViewItem>().Select(i => i.Text).ToArray();
            });
            Assert.Equal(new[] { "Move", "Truncate" }, shown);
        }

        [Fact]
        public void SubDialogValuesAreStoredWithTheSettings()
        {
            Settings(f =>
            {
                // A nested Modal works because its own timer ticks inside the outer dialog's
                // message loop while the sub-dialog blocks.
                Modal<frmAlpineSettingsMarkingView>("AlpineSettingsMarkingView", () => Call(f, "btnAlpineSettingsMarking_Click"),
                    m => { ((Control)Field(m, "txtMarkChar")).Text = "X"; Call(m, "btnOK_Click"); });
                Call(f, "btnOK_Click");
            });
            Assert.Equal("X", Stored("AlpineMarkChar"));
        }

        [Fact]
        public void ExportedSettingsImportBackWithTheSubDialogsAndAnotherVersionIsRefused()
        {
            // A fresh GUID name keeps runs from colliding over the same temp file.
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".config");
            Action<frmApplicationSettingsView, int> kerf = (f, value) => Modal<frmAlpineSettingsSawsView>("AlpineSettingsSawView", () => Call(f, "btnAlpineSettings_Click"),
                s => { ((Infragistics.Win.UltraWinEditors.UltraNumericEditor)Field(s, "spnSawKerfWidthAlpine")).Value = value; Call(s, "btnOK_Click"); });
            Settings(f => { ((Control)Field(f, "txtGuaranteedMinimumLength")).Text = "41"; kerf(f, 3); Call(f, "btnOK_Click"); });
            Settings(f => { Answer((FileDialog)Field(f, "saveFileDialog1"), file); Call(f, "btnExport_Click"); });
            Assert.True(File.Exists(file));
            // Both values are changed after the export, so only a working import can bring back 41
            // and 3.
            Settings(f => { ((Control)Field(f, "txtGuaranteedMinimumLength")).Text = "12"; kerf(f, 5); Call(f, "btnOK_Click"); });
            Settings(f =>
            {
                Answer((FileDialog)Field(f, "openFileDialog1"), file);
                Call(f, "btnImport_Click");
                Assert.Equal("41", ((Control)Field(f, "txtGuaranteedMinimumLength")).Text);
                Call(f, "btnOK_Click");
            });
            Assert.Equal("41", Stored("GuaranteedMinimumLengthInches"));
            Assert.Equal("3", Stored("AlpineSawKerf"));

            var xml = new System.Xml.XmlDocument();
            xml.Load(file);
            foreach (System.Xml.XmlNode row in xml.DocumentElement.ChildNodes)
                if (row["Key"].InnerText == "ApplicationVersion") row["Value"].InnerText = "0.1";
            xml.Save(file);
            Settings(f => { Answer((FileDialog)Field(f, "openFileDialog1"), file); Call(f, "btnImport_Click"); });
            Assert.Contains("different version", box.Last);
            File.Delete(file);
        }

        [Fact]
        public void TheValidatorRefusesAnImportedValueOutOfItsRange()
        {
            // Clearing the table leaves this single rule as the only validation, with an allowed
            // range of 1 to 100.
            Sql("DELETE FROM [ConfigValidation]");
            Sql("INSERT INTO [ConfigValidation]([SYREVANKey],[DisplayName],[ValueRange]) VALUES(@p0,'Guaranteed Minimum Length','1-100')", "GuaranteedMinimumLengthInches");
            var service = root.Services.Get<RenvoRaConfigService>();
            service.GetConfigValue("GuaranteedMinimumLengthInches").NewValue = "500";
            Assert.False(ConfigValidator.ValidateConfig(service));
            // After a refused validation the key is expected to hold its default again, not the
            // 500 that was set.
            Assert.Equal(Configs.GuaranteedMinimumLengthInches.Tag as string, service.GetConfigValue("GuaranteedMinimumLengthInches").NewValue);
            service.GetConfigValue("GuaranteedMinimumLengthInches").NewValue = "50";
            Assert.True(ConfigValidator.ValidateConfig(service));
            Sql("DELETE FROM [ConfigValidation]");
        }
    }
}
