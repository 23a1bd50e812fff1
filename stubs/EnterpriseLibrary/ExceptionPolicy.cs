// Stand-in for Enterprise Library's ExceptionPolicy: applies a policy from the <exceptionHandling> config section.
using System;
using System.Configuration;
using System.IO;
using System.Xml;

namespace Microsoft.Practices.EnterpriseLibrary.ExceptionHandling
{
    /// <summary>
    /// Config: &lt;exceptionHandling&gt;&lt;policy name="..." postHandlingAction="None|NotifyRethrow" logFile="..."/&gt;&lt;/exceptionHandling&gt;.
    /// </summary>
    public static class ExceptionPolicy
    {
        private static readonly object logLock = new object();

        /// <summary>
        /// Logs the exception to the policy's log file beside the program and returns whether the
        /// caller should rethrow. An unknown policy still logs, to exceptions.log, and answers true.
        /// </summary>
        public static bool HandleException(Exception exceptionToHandle, string policyName)
        {
            XmlElement policy = null;
            XmlNode section = ConfigurationManager.GetSection("exceptionHandling") as XmlNode;
            if (section != null)
                foreach (XmlElement p in section.SelectNodes("policy"))
                    if (p.GetAttribute("name") == policyName)
                        policy = p;
            string logFile = policy?.GetAttribute("logFile");
            string text = string.Format("{0:u} [{1}]{2} {3}{4}{4}", DateTime.UtcNow, policyName,
                policy == null ? " (policy not configured)" : "", exceptionToHandle, Environment.NewLine);
            lock (logLock)
                File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory,
                    string.IsNullOrEmpty(logFile) ? "exceptions.log" : logFile), text);
            if (policy == null)
                return true;
            switch (policy.GetAttribute("postHandlingAction"))
            {
                case "None": return false;
                case "NotifyRethrow": return true;
                default: throw new ConfigurationErrorsException("Exception policy '" + policyName + "' has no valid postHandlingAction.", exceptionToHandle);
            }
        }
    }

    /// <summary>Reads the &lt;exceptionHandling&gt; section as XML.</summary>
    public class ExceptionHandlingSectionHandler : IConfigurationSectionHandler
    {
        public object Create(object parent, object configContext, XmlNode section)
        {
            return section;
        }
    }
}
