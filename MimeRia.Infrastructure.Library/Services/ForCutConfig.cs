/*
 * Checks values against regex rules found by ID in the config and shows the rule's message on
 * failure. The cut-setting service keeps pending edits apart from the stored settings. Load and
 * RestoreConfigValues drop the pending edits. SaveAllConfigs writes them into the facade's
 * document and stores it through ConfigPersistenceManager. ConfigUtil builds a settings document
 * whose values and defaults are the Tag of each item in Configs.ISFT. ConfigValidator resets any
 * out-of-range value to its default.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Windows.Forms;
using System.Xml;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.PersistenceManager.ConfigManager;

namespace MimeRia.Infrastructure.Library.Services
{
    public partial class bribeLioValidationService
    {
        public bool Validate(decimal value, string validationId, string fieldName)
        {
            // Invariant formatting makes 1234.5 read "1234.5" whatever the user's culture, so a
            // pattern can rely on a point separator.
            return Validate(value.ToString(CultureInfo.InvariantCulture), validationId, fieldName);
        }

        /// <summary>As Validate; result is the button that closed the message (OK when the value passes).</summary>
        public bool Validate(string value, string validationId, string fieldName, out DialogResult result)
        {
            // Stays OK when the value passes, since no message is shown then.
            result = DialogResult.OK;
            // The first rule with that ID decides; later rules with the same ID are never reached.
            foreach (Validation rule in configService.GetConfig().ValidationRules.ValidationCollection)
            {
                if (rule.ID != validationId)
                    continue;
                // A null value is tested as empty text.
                if (System.Text.RegularExpressions.Regex.IsMatch(value ?? string.Empty, rule.RegularExpression))
                    return true;
                DisplayOption option;
                // An unparsable DisplayOption leaves the enum's zero value.
                Enum.TryParse(rule.DisplayOption, true, out option);
                // The field name goes to the message as its parameter.
                result = messageBoxService.ShowDialogForMessageId(rule.MessageID, fieldName, option);
                return false;
            }
            // An unknown ID throws rather than letting the value pass.
            throw new ArgumentException("No validation rule has the ID " + validationId + ".", "validationId");
        }
    }

    /// <summary>The settings are kept as the user's settings document and the product tables, through ConfigPersistenceManager.</summary>
    public partial class bribeLioCutConfigService
    {
        private ConfigPersistenceManager manager;
        /// <summary>
        /// Created on first use and reused by the pass-through calls below.
        /// </summary>
        private ConfigPersistenceManager Manager { get { return manager ?? (manager = new ConfigPersistenceManager()); } }

        /// <summary>Takes the stored settings anew, dropping unsaved edits.</summary>
        public void Load()
        {
            // Pending edits go first so the reloaded settings are not hidden by them.
            values.Clear();
            ConfigValueFacade.GetInstance().LoadConfig();
        }

        public List<CutConfigValue> GetAllConfigs()
        {
            List<CutConfigValue> all = new List<CutConfigValue>();
            // One entry per item of Configs.ISFT, in the enumerator's order.
            for (var items = Configs.ISFT.Enumerator(); items.MoveNext(); )
                all.Add(GetConfigValue(((ISFT)items.Current).Name));
            return all;
        }

        /// <summary>Writes every setting's value and default into the user's settings document and stores it.</summary>
        public void SaveAllConfigs()
        {
            ConfigValueFacade facade = ConfigValueFacade.GetInstance();
            // Lets a save run even before any Load has filled the document.
            if (facade.DataDocument == null) facade.LoadConfig();
            ConfigXmlValues doc = (ConfigXmlValues)facade.DataDocument.DataSet;
            foreach (CutConfigValue value in GetAllConfigs())
            {
                ConfigXmlValues.ConfigValueRow row = null;
                foreach (ConfigXmlValues.ConfigValueRow r in doc.ConfigValue)
                    if (r.Key == value.NewName) { row = r; break; }
                if (row == null)
                    doc.ConfigValue.AddConfigValueRow(value.NewName, value.NewValue ?? string.Empty, value.NewDefaultValue ?? string.Empty);
                else
                {
                    row.Value = value.NewValue ?? string.Empty;
                    row.DefaultValue = value.NewDefaultValue ?? string.Empty;
                }
            }
            // Commits the row edits so the dataset holds no pending changes once stored.
            doc.AcceptChanges();
            Manager.SetCurrentUserConfig(doc.GetXml());
            // After storing, the facade is brought in line with the new document and the global
            // settings are refreshed.
            facade.SynchronizeXMLDataDocumentWithNewRootConfigValue();
            facade.RefreshAllGlobalSetting();
        }

        /// <summary>Drops the edits and imports not saved, back to the stored settings.</summary>
        public void RestoreConfigValues()
        {
            // Only pending values are cleared; nothing stored is touched.
            values.Clear();
        }

        /// <summary>Takes the values and defaults of an imported settings document (ConfigXmlValues), by key.</summary>
        public void SetImportedConfigValues(DataSet configValues)
        {
            // The cast needs a ConfigXmlValues; any other DataSet throws InvalidCastException.
            foreach (ConfigXmlValues.ConfigValueRow row in ((ConfigXmlValues)configValues).ConfigValue)
            {
                // Rows without a key, or with a key that Configs.ISFT does not know, are skipped.
                if (row.IsKeyNull() || Configs.ISFT.MatchString(row.Key) == null) continue;
                CutConfigValue value = GetConfigValue(row.Key);
                value.NewValue = row.Value;
                // Only pending values change; nothing is stored until SaveAllConfigs.
                value.NewDefaultValue = row.DefaultValue;
            }
        }

        /// <summary>
        /// These calls pass straight to the persistence manager.
        /// </summary>
        public DataSet GetProductSeriesValue() { return Manager.GetProductSeriesValue(); }
        public UpdateResult SaveProductSeriesValue(DataSet ds) { return Manager.SaveProductSeriesValue(ds); }
        public DataSet GetProductUnitSizeANDBlockingPanels() { return Manager.GetProductUnitSizeANDBlockingPanels(); }
        public string GetProductDimension(string productID) { return Manager.GetProductDimension(productID); }
        public string GetDefaultProductDimension(string productID) { return Manager.GetDefaultProductDimension(productID); }
        public UpdateResult SaveProductDimension(string productID, string newDimension) { return Manager.SaveProductDimension(productID, newDimension); }
        public string GetProductGroupingIDForProduct(string productID) { return Manager.GetProductGroupingIDForProduct(productID); }
        public bool GetProductBlockingPanelOption(int productGroupingID) { return Manager.GetProductBlockingPanelOption(productGroupingID); }
        public bool GetProductDefaultBlockingPanelOption(int productGroupingID) { return Manager.GetProductDefaultBlockingPanelOption(productGroupingID); }
        public UpdateResult SaveProductBlockingPanelOption(int productGroupingID, bool option) { return Manager.SaveProductBlockingPanelOption(productGroupingID, option); }
    }
}

namespace MimeRia.Infrastructure.Library.Helper
{
    /// <summary>Settings documents (ConfigXmlValues): the defaults of Configs, and a document filled up with them.</summary>
    public static class ConfigUtil
    {
        public static string GetDefaultConfig()
        {
            ConfigXmlValues defaults = new ConfigXmlValues();
            for (var items = Configs.ISFT.Enumerator(); items.MoveNext(); )
            {
                ISFT item = (ISFT)items.Current;
                // A Tag that is not a string gives an empty value and default.
                defaults.ConfigValue.AddConfigValueRow(item.Name, item.Tag as string ?? string.Empty, item.Tag as string ?? string.Empty);
            }
            return defaults.GetXml();
        }

        /// <summary>The document with blank defaults filled from defaultXml (as the stored user settings are).</summary>
        public static XmlDataDocument SynchronizeXmlDoc(string defaultXml, XmlDataDocument document)
        {
            new ConfigPersistenceManager().SynchronizeUserSettingDefaultValues(defaultXml, document);
            return document;
        }

        public static DataSet SynchronizeXMLDataDocumentWithNewRootConfigValue(XmlDataDocument document)
        {
            // The document is returned as its DataSet, unchanged.
            return document.DataSet;
        }
    }

    /// <summary>Checks the settings against the ConfigValidation table (key, range "min-max"): a value outside its range is refused and its default taken.</summary>
    public static class ConfigValidator
    {
        public static bool ValidateConfig(RenvoRaConfigService service)
        {
            bool valid = true;
            foreach (DataRow rule in new ConfigPersistenceManager().GetConfigValidation().Tables[0].Rows)
            {
                // A DBNull range reads as null and the rule is skipped.
                string range = rule["ValueRange"] as string;
                if (string.IsNullOrEmpty(range)) continue;
                // The search starts at index 1 so a minus sign on the minimum is not taken as the
                // separator. "-5-10" splits at index 2 into -5 and 10.
                int dash = range.IndexOf('-', 1);
                decimal min, max, number;
                // A range that does not parse as two numbers is ignored rather than failing the
                // check.
                if (dash < 0 || !decimal.TryParse(range.Substring(0, dash), NumberStyles.Number, CultureInfo.InvariantCulture, out min)
                    || !decimal.TryParse(range.Substring(dash + 1), NumberStyles.Number, CultureInfo.InvariantCulture, out max)) continue;
                CutConfigValue value = service.GetConfigValue((string)rule["SYREVANKey"]);
                // Bounds are inclusive. With "0-100", "100" passes while "100.5" and non-numeric
                // text fail; "1,500" reads as 1500.
                if (decimal.TryParse(value.NewValue, NumberStyles.Number, CultureInfo.InvariantCulture, out number) && number >= min && number <= max)
                    continue;
                // The default replaces the value without being checked itself.
                value.NewValue = value.NewDefaultValue;
                // The loop goes on, so every bad value is reset in one pass.
                valid = false;
            }
            return valid;
        }
    }
}
