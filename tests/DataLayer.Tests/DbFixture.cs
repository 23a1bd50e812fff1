using System;
using System.Configuration;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Threading;
using MimeRia.Infrastructure.JalriTo;
using Xunit;

namespace DataLayer.Tests
{
    /// <summary>Starts the SQL Server stand-in on a fresh database and points MimeRia.Infrastructure.JalriTo's Config.Dsn at it.</summary>
    public sealed class DbFixture : IDisposable
    {
        readonly System.Diagnostics.Process server;
        readonly string db = Path.Combine(Path.GetTempPath(), "mimeria-test-" + Guid.NewGuid().ToString("N") + ".db");

        public DbFixture()
        {
            string root = Path.GetDirectoryName(new Uri(typeof(DbFixture).Assembly.CodeBase).LocalPath);
            while (!File.Exists(Path.Combine(root, "MimeRia.sln"))) root = Path.GetDirectoryName(root);
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            server = System.Diagnostics.Process.Start(new System.Diagnostics.ProcessStartInfo("dotnet", $"\"{root}/stubs/SqlServer/bin/SqlServerStandIn.dll\" --port {port} --db \"{db}\" --schema \"{root}/Database\"") { UseShellExecute = false });
            for (var until = DateTime.Now.AddSeconds(60); ; Thread.Sleep(100))
                try { new TcpClient("127.0.0.1", port).Close(); break; }
                catch (SocketException) when (!server.HasExited && DateTime.Now < until) { }
            SetDsn($"Data Source=127.0.0.1,{port};Initial Catalog=MimeRia;User ID=sa;Password=sa");
        }

        /// <summary>Points appSettings "dsn", which Config.Dsn reads, at the given connection string; the one it held, if any.</summary>
        public static string SetDsn(string dsn)
        {
            // Mono keeps the loaded configuration and reloads none, so the setting goes into it.
            object sys = typeof(ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);
            var cfg = (Configuration)sys.GetType().GetProperty("Configuration", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(sys);
            string old = cfg.AppSettings.Settings["dsn"]?.Value;
            cfg.AppSettings.Settings.Remove("dsn");
            cfg.AppSettings.Settings.Add("dsn", dsn);
            return old;
        }

        public void Dispose()
        {
            if (!server.HasExited) server.Kill();
            server.WaitForExit(5000);
            foreach (string f in new[] { db, db + "-wal", db + "-shm" }) File.Delete(f);
        }

        /// <summary>A new job (project, site, material list) keyed by the sequence procedures, as the job manager makes one.</summary>
        public static MaterialList NewJob(DataManager dm, string name)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, 1);
            Project project = dm.NewProject(Util.GetPKForProject(dm), dm.GetProjectGrouping());
            MaterialList job = dm.NewMaterialList(Util.GetPKForMaterialList(dm), dm.NewSite(Util.GetPKForSite(dm), project));
            job.MaterialListName = name;
            job.Status = "Open";
            job.State = Util.State_Init;
            return job;
        }
    }

    [CollectionDefinition("db")]
    public class DbCollection : ICollectionFixture<DbFixture> { }
}
