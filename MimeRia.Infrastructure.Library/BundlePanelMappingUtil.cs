using System.Collections;
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library
{
    /// <summary>
    /// The shared mapping of outfeed bundles to the panels that go in them. The setting
    /// SetBundlePanelMapping holds it as "Bundle#1:P4, P3-Bundle#2:P8, P7"; Hashtable holds it as
    /// bundle ("Bundle#1") to panel list ("P4, P3").
    /// </summary>
    public class BundlePanelMappingUtil
    {
        private const string BundlePrefix = "Bundle#";
        private static readonly BundlePanelMappingUtil instance = new BundlePanelMappingUtil();
        private RenvoRaConfigService configService;
        private Hashtable hashtable;
        private int maxNumber;

        public static BundlePanelMappingUtil GetInstance()
        {
            return instance;
        }

        /// <summary>
        /// A new service starts the mapping over from its stored settings.
        /// </summary>
        public RenvoRaConfigService ConfigServive
        {
            set
            {
                configService = value;
                hashtable = null;
                maxNumber = 0;
            }
        }

        public Hashtable Hashtable
        {
            get { return hashtable; }
            set { hashtable = value; }
        }

        public int MaxNumber
        {
            set { maxNumber = value; }
        }

        /// <summary>
        /// Bundles 1 to the maximum bundle number, each with its panels from the current mapping
        /// (at first the stored setting), or from the default settings when defaults is true; a
        /// bundle without panels gets an empty list. The result becomes the current mapping.
        /// </summary>
        public Hashtable CreateInitMapping(bool defaults)
        {
            CutConfigValue max = configService.GetConfigValue(Configs.MaxBundleNumber.Name);
            CutConfigValue mapping = configService.GetConfigValue(Configs.SetBundlePanelMapping.Name);
            if (defaults || maxNumber == 0)
                maxNumber = int.Parse(defaults ? max.NewDefaultValue : max.NewValue);
            if (defaults || hashtable == null)
                hashtable = ParseMapping(defaults ? mapping.NewDefaultValue : mapping.NewValue);
            Hashtable result = new Hashtable();
            for (int i = 1; i <= maxNumber; i++)
            {
                string bundle = BundlePrefix + i;
                result[bundle] = hashtable.ContainsKey(bundle) ? hashtable[bundle] : string.Empty;
            }
            return hashtable = result;
        }

        /// <summary>
        /// Reads "bundle:panels" pairs joined by '-'; a pair without ':' is skipped.
        /// </summary>
        public Hashtable ParseMapping(string mapping)
        {
            Hashtable result = new Hashtable();
            foreach (string pair in mapping.Split('-'))
            {
                int colon = pair.IndexOf(':');
                if (colon > 0)
                    result[pair.Substring(0, colon).Trim()] = pair.Substring(colon + 1).Trim();
            }
            return result;
        }

        /// <summary>
        /// Stores the current mapping, bundles in number order, as the setting's new value.
        /// </summary>
        public void SaveMapping()
        {
            List<string> bundles = new List<string>();
            foreach (string bundle in hashtable.Keys)
                bundles.Add(bundle);
            bundles.Sort(delegate(string a, string b) { return a.Length != b.Length ? a.Length - b.Length : string.CompareOrdinal(a, b); });
            List<string> pairs = new List<string>();
            foreach (string bundle in bundles)
                pairs.Add(bundle + ":" + hashtable[bundle]);
            configService.GetConfigValue(Configs.SetBundlePanelMapping.Name).NewValue = string.Join("-", pairs.ToArray());
        }

        /// <summary>
        /// True when the panel list names a panel twice, or a panel that another bundle holds.
        /// </summary>
        public bool HasDuplicatePorCID(string bundle, string panels)
        {
            List<string> seen = new List<string>();
            foreach (string panel in Panels(panels))
            {
                if (seen.Contains(panel) || FindBundle(panel, bundle) != null)
                    return true;
                seen.Add(panel);
            }
            return false;
        }

        /// <summary>
        /// The bundle that holds the panel, or an empty string.
        /// </summary>
        public string GetBorKID(string panel)
        {
            return FindBundle(panel.Trim().ToUpper(), null) ?? string.Empty;
        }

        /// <summary>
        /// The panel's place in its bundle's list, 1 for the first, or "-1" when no bundle holds it.
        /// </summary>
        public string GetPorCOrderInBorK(string panel)
        {
            string id = panel.Trim().ToUpper();
            string bundle = FindBundle(id, null);
            return bundle == null ? "-1" : (Panels((string)hashtable[bundle]).IndexOf(id) + 1).ToString();
        }

        private string FindBundle(string panel, string exceptBundle)
        {
            if (hashtable != null)
                foreach (DictionaryEntry entry in hashtable)
                    if (!Equals(entry.Key, exceptBundle) && Panels((string)entry.Value).Contains(panel))
                        return (string)entry.Key;
            return null;
        }

        private static List<string> Panels(string panels)
        {
            List<string> result = new List<string>();
            foreach (string panel in panels.Split(','))
                if (panel.Trim().Length > 0)
                    result.Add(panel.Trim().ToUpper());
            return result;
        }
    }
}
