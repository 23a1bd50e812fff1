/*
 * Loads the report configuration XML from the application's startup folder and serves it to
 * ReportGenerator. The static constructor indexes every report by name before first use. Lookups
 * come from that table until RefreshCache rebuilds it. Global settings are read once and kept,
 * even across refreshes. Tracing appends under a lock to a file in the current directory.
 */
using System.Xml.Serialization;
using System.IO;
using System.Collections;
using System.Threading;
using System.Windows.Forms;

namespace ReportingFramework
{
    public static class Utility
    {
        private static readonly string REPORT_CONFIG_FILE = Application.StartupPath + "\\ReportGeneratorSettings.xml";
        /// <summary>
        /// Keyed by report name. Two reports with the same name make Hashtable.Add throw, and in
        /// the static constructor that surfaces as a TypeInitializationException.
        /// </summary>
        private static Hashtable reports = new Hashtable();
        private static GlobalSettings cacheGlobalSettings = null;

        private static string TRACE_FILE = "ReportGenerator.trace";
        private static TextWriter tracer = null;
        private static object lockObject = new object();

        static Utility()
        {
            CacheReportSettings();
        }

        /// <summary>
        /// Deserializes the file on every call, so callers of this method see edits without a cache
        /// refresh.
        /// </summary>
        public static ReportGeneratorSettings GetSettings()
        {
            ReportGeneratorSettings settings = new ReportGeneratorSettings();

            XmlSerializer serializer = new XmlSerializer(typeof(ReportGeneratorSettings));

            using (StreamReader reader = File.OpenText(REPORT_CONFIG_FILE))
            {
                settings = (ReportGeneratorSettings)serializer.Deserialize(reader);
            }

            return settings;
        }

        public static GlobalSettings GetGobalSettings()
        {
            if (cacheGlobalSettings == null)
            {
                cacheGlobalSettings = GetSettings().GlobalSettings;
            }

            return cacheGlobalSettings;

        }

        private static void CacheReportSettings()
        {
            reports.Clear();
            foreach (Report report in GetSettings().Reports)
            {
                reports.Add(report.Name, report);
            }
        }

        public static void RefreshCache()
        {
            CacheReportSettings();
        }

        /// <summary>
        /// Writes the trace in a file.
        /// </summary>
        public static void WriteTrace(string message)
        {
            // Any failure, including a trace file that cannot be opened, is swallowed so tracing
            // does not break the caller.
            try
            {
                Monitor.Enter(lockObject);
                try
                {
                    if (tracer == null)
                        SetTracer();

                    tracer.Write(message);
                    tracer.Flush();
                }
                finally
                {
                    Monitor.Exit(lockObject);
                }
            }
            catch 
            {   
            }
        }

        /// <summary>
        /// Sets the TextWriter if it is not set.
        /// </summary>
        private static void SetTracer()
        {
            string path = Directory.GetCurrentDirectory() + "\\" + TRACE_FILE;
            if (!File.Exists(path))
            {
                tracer = File.CreateText(path);
            }
            else
            {
                tracer = File.AppendText(path);
            }
        }

        public static Report GetReportSettings(string reportName)
        {
            // Returns null for an unknown name, because the Hashtable indexer does not throw for a
            // missing key.
            return reports[reportName] as Report;

        }
    }
}
