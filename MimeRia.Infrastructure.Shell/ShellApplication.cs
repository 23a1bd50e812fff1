/*
 * Starts the shell application: Main stops the process if the expiry check reports expiry, shows a
 * splash form on a separate thread for about a second, registers presenter delegates, then runs
 * the shell with unhandled-exception and process-exit handlers attached. AddServices registers
 * services on the root work item and stores the resolved bribeLioWorkItem in a field.
 * AfterShellCreated reads that field, so it depends on AddServices having run first. When the form
 * is shown, the loading screen closes and a missing-permission warning may appear. Any exception
 * reaching HandleException releases session locks, applies the exception policy and exits.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using MimeRia.Infrastructure.Interface;
using Expchk;
using MimeRia.Infrastructure.CutServices;
using System;
using System.Diagnostics;
using System.Security.Principal;
using System.Threading;
using System.Windows.Forms;

namespace MimeRia.Infrastructure.Shell
{
	class ShellApplication :
        MimeRia.Infrastructure.Library.SmartClientApplication<WorkItem, ShellForm>
	{
        /// <summary>
        /// Null until AddServices assigns it; every later instance method reads it, and it is also
        /// copied onto the form.
        /// </summary>
        MimeRia.Infrastructure.Interface.bribeLioWorkItem bribeLioWorkItem;

        /// <summary>
        /// Windows Forms needs a single-threaded apartment on the UI thread for dialogs and
        /// clipboard access.
        /// </summary>
        [STAThread]
		static void Main() 
        {
            // Kill ends the process at once, so nothing below runs after the user dismisses the
            // expiry message.
            if (Encryption.GetInstance().IsExpired())
            {
                MessageBox.Show("This software has expired.", 
                    Application.ProductName, 
                    MessageBoxButtons.OK, 
                    MessageBoxIcon.Exclamation);
                Process.GetCurrentProcess().Kill();
            }

            DisplaySplashScreen();
            PresenterDelegates.GetInstance().Register();
            RunInReleaseMode();
		}

        private static void RunInDebugMode()
        {
            Application.SetCompatibleTextRenderingDefault(false);
            new ShellApplication().Run();
        }

        private static void DisplaySplashScreen()
        {
            // ShowDialog blocks its own thread, so the splash gets a separate thread. Main waits
            // one second, aborts that thread to end the splash, then waits another second, which
            // adds about two seconds to startup.
            Thread ss = new Thread
            (
                new ThreadStart(RunSplashScreen)
            );
            ss.Start();
            Thread.Sleep(1000);
            ss.Abort();
            Thread.Sleep(1000);
        }

        private static void RunSplashScreen()
        {
            // ShowInTaskbar false keeps the splash out of the taskbar.
            Splash ss = new Splash();
            ss.ShowInTaskbar = false;
            ss.ShowDialog();
        }

        private static void RunInReleaseMode()
        {
            // The handlers are attached before Run, so exceptions that escape on other threads
            // still reach HandleException.
            AppDomain.CurrentDomain.UnhandledException += new UnhandledExceptionEventHandler(AppDomainUnhandledException);
            AppDomain.CurrentDomain.ProcessExit += new EventHandler(CurrentDomain_ProcessExit);
            Application.SetCompatibleTextRenderingDefault(false);

            try
            {
                // Exceptions thrown on this thread during Run are caught here. The AppDomain
                // handler covers the rest.
                new ShellApplication().Run();
            }
            catch (Exception ex)
            {
                HandleException(ex);
            }
        }

        static void CurrentDomain_ProcessExit(object sender, EventArgs e)
        {
            Application.Exit();
        }

        /// <summary>
        /// Override to add additional services to the root CAB workitem.
        /// </summary>
        protected override void AddServices()
        {
            // The base call runs first so its services, such as the command adapter map fetched
            // next, already exist.
            base.AddServices();

            ICommandAdapterMapService cmdAdapterSvc =
                RootWorkItem.Services.Get<ICommandAdapterMapService>();

            // Maps the MenuItem type to this adapter so commands can be bound to MenuItem
            // invokers.
            cmdAdapterSvc.Register(typeof(System.Windows.Forms.MenuItem), typeof(MimeRia.Infrastructure.Library.CABExtensions.MenuItemCommandAdapter));

            RootWorkItem.Services.AddNew<MimeRia.Infrastructure.Library.Services.EventBrokerService, MimeRia.Infrastructure.Interface.Services.IEventBrokerService>();
            RootWorkItem.Services.AddNew<MimeRia.Infrastructure.Library.Services.bribeLioConfigService, MimeRia.Infrastructure.Interface.Services.IiLevelConfigService>();
            RootWorkItem.Services.AddNew<MimeRia.Infrastructure.Library.Services.bribeLioMessageBoxService, MimeRia.Infrastructure.Interface.Services.IiLevelMessageBoxService>();
            RootWorkItem.Services.AddNew<MimeRia.Infrastructure.Library.Services.bribeLioExceptionHandlingService, MimeRia.Infrastructure.Interface.Services.IExceptionHandlingService>();
            // The work item is registered under its own concrete type, which lets the next lookup
            // fetch it back by that type.
            RootWorkItem.Services.AddNew<MimeRia.Infrastructure.Interface.bribeLioWorkItem, MimeRia.Infrastructure.Interface.bribeLioWorkItem>();
            RootWorkItem.Services.AddNew<MimeRia.Infrastructure.Library.Services.bribeLioRegisterService, MimeRia.Infrastructure.Interface.Services.IiLevelRegisterService>();

            bribeLioWorkItem = RootWorkItem.Services.Get<MimeRia.Infrastructure.Interface.bribeLioWorkItem>();

            // The helper receives the work item before RegisterAllServices runs.
            MimeRia.Infrastructure.Library.Helper.bribeLioUtility.SetLevelWorkItem(bribeLioWorkItem);

            MimeRia.Infrastructure.Interface.Services.IiLevelRegisterService registerService = RootWorkItem.Services.Get<MimeRia.Infrastructure.Interface.Services.IiLevelRegisterService>();
            // The same "Shell" module name is passed to BuildAllMenus in ExtendMenu.
            registerService.RegisterAllServices("Shell");
        }

		protected override void AfterShellCreated()
		{
            base.AfterShellCreated();

            // ExtendStatus looks up "MainStatus" by this exact name, so the names must match.
            RootWorkItem.UIExtensionSites.RegisterSite("MainMenu", Shell.MainMenuStrip);
            RootWorkItem.UIExtensionSites.RegisterSite("MainStatus", Shell.MainStatusStrip);
            RootWorkItem.UIExtensionSites.RegisterSite("MainToolbar", Shell.MainToolbarStrip);

            RootWorkItem.Workspaces.Add(Shell.RightWorkspace, "RightWorkspace");

            // On every activation the handler turns off that tab's close button.
            Shell.RightWorkspace.TabActivated +=new Infragistics.Win.UltraWinTabbedMdi.MdiTabEventHandler(RightWorkspace_TabActivated);
            Shell.bribeLioWorkItem = bribeLioWorkItem;

            // The handler is subscribed before the form is shown, so it fires on the first
            // display.
            Shell.Shown += new EventHandler(Shell_Shown);

            ExtendMenu();
            ExtendStatus();
		}

        void Shell_Shown(object sender, EventArgs e)
        {
            Guid loadingGuid = bribeLioWorkItem.LoadingGuid;
            // The loading screen with the work item's LoadingGuid closes only once the shell is
            // visible. The permission warning then appears over the shell.
            bribeLioWorkItem.ProgressFormService.CloseLoadingScreen(bribeLioWorkItem.LoadingGuid);

            DisplayNoPermissionMessage();
        }

        void DisplayNoPermissionMessage()
        {
            // The dialog appears only when the authorization service reports no basic permission.
            // The text is looked up by the message id "NoModulePermission".
            if (!bribeLioWorkItem.AuthZService.HasBasicPermission())
            {
                Shell.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("NoModulePermission", MimeRia.Infrastructure.Interface.Constants.DisplayOption.Ok, "No Permissions");
            }
        }

        void RightWorkspace_TabActivated(object sender, Infragistics.Win.UltraWinTabbedMdi.MdiTabEventArgs e)
        {
            e.Tab.Settings.AllowClose = Infragistics.Win.DefaultableBoolean.False;
        }

        private void ExtendStatus()
        {
            UIExtensionSite statusSite = RootWorkItem.UIExtensionSites["MainStatus"];
            // Clear removes anything already in the status site before the label is added.
            statusSite.Clear();

            ToolStripStatusLabel label = new ToolStripStatusLabel();
            label.BorderStyle = Border3DStyle.SunkenInner;
            // Spring makes the label take the remaining width of the status strip.
            label.Spring = true;
            label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;

            // For any other principal type, the label is added with no text.
            if (Thread.CurrentPrincipal is MimeRia.Infrastructure.Interface.bribeLioPrincipal)
            {
                MimeRia.Infrastructure.Interface.bribeLioIdentity bribeLioIdentity = (MimeRia.Infrastructure.Interface.bribeLioIdentity)((GenericPrincipal)(MimeRia.Infrastructure.Interface.bribeLioPrincipal)Thread.CurrentPrincipal).Identity;
                // The session ID is the part of the name after the first "|". For "ann|42",
                // IndexOf gives 3, so the start is 4 and the length is 6-4=2, giving "42". With no
                // "|", IndexOf is -1, so the start is 0 and the whole name is shown.
                label.Text = string.Format("Current User: {0}  Session ID:{1}",bribeLioIdentity.DisplayName,bribeLioIdentity.Name.Substring(bribeLioIdentity.Name.IndexOf("|") + 1,(bribeLioIdentity.Name.Length - (bribeLioIdentity.Name.IndexOf("|") + 1))));
            }

            statusSite.Add(label);
        }
        private void ExtendMenu()
        {
            // The menu structure comes from the shell service for module "Shell" rather than being
            // built here.
            bribeLioWorkItem.ShellService.BuildAllMenus("Shell");
        }

        private void AddMenutitem(ToolStripMenuItem parent, string text, string command, Keys shortcutKeys)
        {
            ToolStripMenuItem newItem = new ToolStripMenuItem(text);
            newItem.ShortcutKeys = shortcutKeys;
            parent.DropDownItems.Add(newItem);
            // Binds the new item's Click event to the named command, so clicking runs that
            // command's handlers.
            RootWorkItem.Commands[command].AddInvoker(newItem, "Click");
        }

        /// <summary>
        /// ThreadOption.UserInterface delivers "StatusUpdate" on the UI thread, whichever thread
        /// publishes it.
        /// </summary>
        [Microsoft.Practices.CompositeUI.EventBroker.EventSubscription("StatusUpdate", Microsoft.Practices.CompositeUI.EventBroker.ThreadOption.UserInterface)]
        public void StatusUpdateHandler(object sender, MimeRia.Infrastructure.Interface.EventArgs<string> e)
        {
        }

        static void AppDomainUnhandledException(object sender, UnhandledExceptionEventArgs e)
        {
            // The "as" cast yields null for thrown objects that are not Exception, and
            // HandleException then does nothing.
            HandleException(e.ExceptionObject as Exception);
        }

        private static void HandleException(Exception ex)
        {
            if (ex != null)
            {
                // Session locks are released before the policy runs and before the user is told
                // the application is terminating.
                ReleaseLocks();
                // "Default Policy" names the configured exception-handling policy. The message
                // that follows refers the user to the event log.
                Microsoft.Practices.EnterpriseLibrary.ExceptionHandling.ExceptionPolicy.HandleException(ex, "Default Policy");
                MessageBox.Show("An unhandled exception occurred, and the application is terminating. For more information, see your Application event log.");
                Application.Exit();
            }
        }

        private static void ReleaseLocks()
        {
            MimeRia.Infrastructure.JalriTo.Util.ReleaseLocksofCurrentSession();
        }
	}
}
