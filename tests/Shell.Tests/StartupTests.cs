/*
 * Drives the shell's start-up on a separate STA thread. OnUiThread runs a body while a 100 ms
 * WinForms timer acts as the user: it types queued passwords into the login form, records and
 * closes every other visible modal form, and calls whenShown once the ShellForm is visible.
 * RunShell creates ShellApplication by reflection and runs it under that harness, so each test
 * inspects the live main window from the timer and then closes it so Run can return. The first
 * exception from the callback or the body is rethrown on the test thread with its stack, and a
 * 60-second join limits each run.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Security.Principal;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Infrastructure.Module.Services;
using MimeRia.Infrastructure.Module.UI;
using MimeRia.Infrastructure.Shell;
using MimeRia.Modules.Users;
using Xunit;

namespace Shell.Tests
{
    /// <summary>The start-up behind Main's expiry check: MimeRia.Infrastructure.Module's login on its own form, then ShellApplication.Run.</summary>
    [Collection("db")]
    public class StartupTests
    {
        /// <summary>
        /// These are the titles of modal forms the timer closed, in order. xUnit makes a new
        /// instance for each test, so the list starts empty.
        /// </summary>
        readonly List<string> messages = new List<string>();

        // The login saves the user's settings under LocalApplicationData: keep them out of the home folder.
        static StartupTests()
        {
            // The folder is cleared so saved settings from earlier runs do not carry over. On
            // Unix, .NET resolves LocalApplicationData from XDG_DATA_HOME.
            string home = Path.Combine(Path.GetTempPath(), "mimeria-shell-tests");
            if (Directory.Exists(home)) Directory.Delete(home, true);
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home);
        }

        [Fact]
        public void LoginRefusesAWrongPasswordAsksAgainAndAcceptsTheAdministrator()
        {
            bool ok = false;
            IPrincipal principal = null;
            // The first password is refused with "Invalid Login", and the next tick types the
            // second. The principal is read on the thread where Login ran.
            OnUiThread(new[] { "wrong", "Administrator" }, () => { ok = new bribeLioLoginService(new bribeLioConfigService()).Login(); principal = Thread.CurrentPrincipal; });
            Assert.True(ok);
            Assert.Equal(new[] { "Invalid Login" }, messages);
            var identity = (bribeLioIdentity)principal.Identity;
            Assert.Equal("Administrator", identity.DisplayName);
            // The identity name has the form "1|" followed by a positive session number with no
            // leading zero, for example "1|42".
            Assert.Matches(@"^1\|[1-9]\d*$", identity.Name);
            Assert.NotEmpty(((IiLevelPrincipal)principal).UserPolicy.Rows);
        }

        [Fact]
        public void LoginGivesUpAfterTheAllowedAttempts()
        {
            bool ok = true;
            // After three refusals the third message is "Login Failed" and Login returns false.
            // With the queue empty, the timer stops typing.
            OnUiThread(new[] { "a", "b", "c" }, () => ok = new bribeLioLoginService(new bribeLioConfigService()).Login());
            Assert.False(ok);
            Assert.Equal(new[] { "Invalid Login", "Invalid Login", "Login Failed" }, messages);
        }

        [Fact]
        public void AfterLoginTheMainWindowHasTheShellMenusAndTheSessionInItsStatusLine()
        {
            RunShell(app =>
            {
                ToolStripItemCollection menu = app.Shell.MainMenuStrip.Items;
                Assert.Contains("Exit", SubItems(menu, "File"));
                Assert.Subset(new HashSet<string>(SubItems(menu, "Help")), new HashSet<string> { "About", "View License" });
                // Single throws unless there is exactly one StatusStrip holding exactly one item.
                string status = app.Shell.Controls.OfType<StatusStrip>().Single().Items.Cast<ToolStripItem>().Single().Text;
                Assert.Matches(@"^Current User: Administrator  Session ID:[1-9]\d*$", status);
                // Closing the shell ends app.Run. Without it the join would time out and the test
                // would fail.
                app.Shell.Close();
            });
            Assert.Empty(messages);
        }

        [Fact]
        public void FileExitReleasesTheSessionsLocks()
        {
            string session = null;
            RunShell(app =>
            {
                // The session is read inside the running shell so it can be checked after exit.
                Util.GetUserId(out session);
                // A lock is taken under this session so that FileExit has something to release.
                Assert.True(LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn).GetLock(LockResource.MaterialList, 4711).Success);
                app.RootWorkItem.Commands["FileExit"].Execute();
            });
            DataManager dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.And(JoinPath.Lock.Columns.SessionID, session);
            Assert.Empty(dm.GetLockCollection());
        }

        [Fact]
        public void SwitchingExplorerBarGroupsFromAFocusedViewShowsEachGroupsView()
        {
            var shown = new List<string>();
            RunShell(app =>
            {
                var groups = app.Shell.Controls.OfType<UltraExplorerBarWorkspace>().Single();
                for (int round = 0; round < 2; round++)
                    foreach (var group in groups.Groups.ToArray())
                    {
                        // DoEvents lets the group switch be processed before the active view is
                        // checked.
                        groups.SelectedGroup = group;
                        Application.DoEvents();
                        var view = (Control)app.Shell.RightWorkspace.ActiveSmartPart;
                        Assert.True(view.Visible, group.Text);
                        shown.Add(group.Text);
                        // Focus moves to the first control in the view that accepts it, so the
                        // next switch starts from a focused view.
                        Control focus = view.GetNextControl(view, true);
                        while (focus != null && !focus.Focus())
                            focus = view.GetNextControl(focus, true);
                    }
                app.Shell.Close();
            });
            // Two rounds giving 10 entries means 5 groups.
            Assert.Equal(10, shown.Count);
        }

        [Fact]
        public void TheSplashLeavesTheScreenWhenMainEndsItsThread()
        {
            // The private static method runs on the test thread, and once it returns no Splash
            // form may be open.
            typeof(ShellForm).Assembly.GetType("MimeRia.Infrastructure.Shell.ShellApplication")
                .GetMethod("DisplaySplashScreen", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, null);
            Assert.Empty(Application.OpenForms.OfType<Splash>());
        }

        [Fact]
        public void HelpAboutShowsTheProductNameAndItsVersion()
        {
            using (var about = new AboutTJOptifab())
                Assert.Matches(@"^Stellar\nVersion (?!0\.0\.0\.0$)\d+(\.\d+){3}$", about.Controls.OfType<Label>().Single().Text);
        }

        /// <summary>Help Topics, with the program started from another folder, hands xdg-open (here one that notes its argument) the help file beside the program.</summary>
        [Fact]
        public void HelpTopicsOpensTheHelpFileBesideTheProgramFromAnyWorkingDirectory()
        {
            string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()), opened = Path.Combine(dir, "opened");
            Directory.CreateDirectory(dir);
            // The script writes its argument to a .part file and then renames it, so the poll
            // below never reads a half-written file.
            File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh\necho \"$1\" > \"" + opened + ".part\" && mv \"" + opened + ".part\" \"" + opened + "\"\n");
            System.Diagnostics.Process.Start("chmod", "+x \"" + Path.Combine(dir, "xdg-open") + "\"").WaitForExit();
            string path = Environment.GetEnvironmentVariable("PATH"), cwd = Environment.CurrentDirectory;
            // Putting the directory first on PATH makes this script the xdg-open that runs.
            // Changing the working directory means the help file must be found relative to the
            // program.
            Environment.SetEnvironmentVariable("PATH", dir + ":" + path);
            Environment.CurrentDirectory = dir;
            try
            {
                RunShell(app =>
                {
                    app.RootWorkItem.Commands["HelpSubMenu"].Execute();
                    app.Shell.Close();
                });
                // The opener may finish after the shell closes, so the file is polled every 100 ms
                // for up to 10 seconds.
                for (var until = DateTime.Now.AddSeconds(10); !File.Exists(opened) && DateTime.Now < until; ) Thread.Sleep(100);
                Assert.True(File.Exists(File.ReadAllText(opened).Trim()));
            }
            finally
            {
                // PATH and the working directory are restored even if the test fails, before the
                // folder is deleted.
                Environment.CurrentDirectory = cwd;
                Environment.SetEnvironmentVariable("PATH", path);
                Directory.Delete(dir, true);
            }
        }

        [Fact]
        public void UserManagerIsOfferedOnlyToUsersWithTheUsersRightAndOpensTheUserManager()
        {
            RunShell(app =>
            {
                // A user whose one group grants Inventory only, saved as the Users module's dialogs save him.
                var users = app.RootWorkItem.Services.Get<bribeLioWorkItem>().WorkItems.Get<UserManagerWorkItem>("UserManagerWorkItem");
                var stock = users.UserService.GetPermissionGroup("Stock");
                // The Stock group is given Inventory read access, and a user "stocker" with the
                // same password is saved in that group.
                stock.Roles.Single(r => r.RoleName == "Inventory").CanRead = true;
                users.UserService.SavePermissionGroup(stock);
                var stocker = users.UserService.GetUser("");
                stocker.UserName = stocker.PassWord = "stocker";
                stocker.PermissionGroups.Add(users.UserService.GetPermissionGroup("Stock"));
                users.mergePermissions(stock, stocker);
                users.UserService.SaveUser(stocker);
                // Clicked from the window's own loop, where the timer closes the dialog that it opens.
                ToolStripItem item = Menu(Menu(app.Shell.MainMenuStrip.Items, "Tools").DropDownItems, "Administrative Tools").DropDownItems.Cast<ToolStripItem>().Single(i => i.Text == "User Manager...");
                // BeginInvoke runs the click from the shell's own message loop. The timer records
                // and closes the "Manage Users" dialog it opens, and after that the shell closes.
                app.Shell.BeginInvoke(new Action(() => { item.PerformClick(); app.Shell.Close(); }));
            });
            Assert.Equal(new[] { "Manage Users" }, messages);
            string[] offered = null;
            // Logging in as stocker, Administrative Tools offers only the Lock Manager.
            RunShell(app => { offered = SubItems(Menu(app.Shell.MainMenuStrip.Items, "Tools").DropDownItems, "Administrative Tools"); app.Shell.Close(); }, "stocker");
            Assert.Equal(new[] { "Lock Manager..." }, offered);
        }

        [Fact]
        public void TheMainWindowShowsAgainAtTheNextLoginOnceJobsExist()
        {
            // A scheduled job is created first, and then three logins each close at once, none of
            // them showing a dialog.
            RunShell(app => { ScheduledJobs.Make(app.RootWorkItem, "Site", "Job", DateTime.Today, "Cut Only"); app.Shell.Close(); });
            // Each next login's job tree opens its root over the job while the loading screen is up (a race: three logins).
            for (int login = 0; login < 3; login++)
                RunShell(app => app.Shell.Close());
            Assert.Empty(messages);
        }

        static ToolStripMenuItem Menu(ToolStripItemCollection menu, string text)
        {
            // Single throws on zero or several matches, and the cast throws if the match is not a
            // menu item.
            return (ToolStripMenuItem)menu.Cast<ToolStripItem>().Single(i => i.Text == text);
        }

        static string[] SubItems(ToolStripItemCollection menu, string text)
        {
            return Menu(menu, text).DropDownItems.Cast<ToolStripItem>().Select(i => i.Text).ToArray();
        }

        /// <summary>Runs the shell's start-up (ShellApplication.Run), logs in as the user (password = user name) and hands the shown main window on.</summary>
        void RunShell(Action<FormShellApplication<WorkItem, ShellForm>> whenShown, string user = "Administrator")
        {
            // Passing true allows a non-public parameterless constructor to be used.
            var app = (FormShellApplication<WorkItem, ShellForm>)Activator.CreateInstance(typeof(ShellForm).Assembly.GetType("MimeRia.Infrastructure.Shell.ShellApplication"), true);
            // The only password queued is the user name itself.
            OnUiThread(new[] { user }, app.Run, () => whenShown(app), user);
        }

        /// <summary>
        /// Runs body on a UI thread whose timer plays the user: it types his name and the next password into the login form and presses
        /// Login, notes and closes message boxes, and calls whenShown once the main window is up.
        /// </summary>
        void OnUiThread(string[] passwords, Action body, Action whenShown = null, string user = "Administrator")
        {
            // Each tick that finds the visible login form takes one password.
            var typed = new Queue<string>(passwords);
            Exception error = null;
            var thread = new Thread(() =>
            {
                // The timer is created on the new thread, so it ticks only while that thread pumps
                // messages inside body.
                var timer = new System.Windows.Forms.Timer { Interval = 100 };
                timer.Tick += (s, e) =>
                {
                    // The forms are copied first because closing one changes OpenForms during the
                    // loop.
                    foreach (Form form in Application.OpenForms.Cast<Form>().ToArray())
                        if (form is frmLogin && form.Visible && typed.Count > 0)
                        {
                            form.Controls["txtUserName"].Text = user;
                            form.Controls["txtPassword"].Text = typed.Dequeue();
                            form.AcceptButton.PerformClick();
                        }
                        else if (form.Modal && !(form is frmLogin) && form.Visible)
                        {
                            messages.Add(form.Text);
                            form.Close();
                        }
                        else if (form is ShellForm && form.Visible && whenShown != null)
                        {
                            // whenShown is cleared before the call so it runs only once, even if
                            // nested message loops in the callback let the timer tick again.
                            Action shown = whenShown;
                            whenShown = null;
                            // On failure the error is stored and the shell is closed so Run
                            // returns.
                            try { shown(); }
                            catch (Exception ex) { error = ex; form.Close(); }
                        }
                };
                timer.Start();
                // An error from the callback takes precedence over one from the body.
                try { body(); }
                catch (Exception ex) { error = error ?? ex; }
                timer.Dispose();
            });
            // A background thread does not keep the process alive if start-up hangs.
            thread.IsBackground = true;
            // WinForms needs an STA thread, and the apartment must be set before Start.
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            bool ended = thread.Join(60000);
            // A captured error is rethrown with its original stack before the timeout is checked.
            if (error != null)
                ExceptionDispatchInfo.Capture(error).Throw();
            Assert.True(ended, "The start-up did not end.");
        }
    }
}
