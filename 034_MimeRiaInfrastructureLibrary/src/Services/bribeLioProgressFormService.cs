using System;
using System.Collections.Generic;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// The loading screen: a small "Loading..." window with a running bar, on a thread of its own so
    /// that it keeps drawing while the shell and the modules load; closed by the id it was launched with.
    /// </summary>
    public class bribeLioProgressFormService : IiLevelProgressFormService, IiLevelProgressBarService
    {
        private readonly Dictionary<Guid, Form> screens = new Dictionary<Guid, Form>();

        public Guid LaunchLoadingScreen()
        {
            Guid id = Guid.NewGuid();
            ManualResetEvent shown = new ManualResetEvent(false);
            Thread thread = new Thread(() =>
            {
                Form screen = new Form();
                screen.FormBorderStyle = FormBorderStyle.FixedToolWindow;
                screen.ControlBox = false;
                screen.ShowInTaskbar = false;
                screen.StartPosition = FormStartPosition.CenterScreen;
                screen.ClientSize = new Size(300, 60);
                screen.Text = "Loading...";
                ProgressBar bar = new ProgressBar();
                bar.Style = ProgressBarStyle.Marquee;
                bar.SetBounds(12, 18, 276, 23);
                screen.Controls.Add(bar);
                screen.Shown += (s, e) => shown.Set();
                lock (screens)
                    screens[id] = screen;
                Application.Run(screen);
            });
            thread.IsBackground = true;
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            shown.WaitOne(5000);
            return id;
        }

        public void CloseLoadingScreen(Guid id)
        {
            Form screen;
            lock (screens)
            {
                if (!screens.TryGetValue(id, out screen))
                    return;
                screens.Remove(id);
            }
            if (screen.IsHandleCreated)
                screen.BeginInvoke(new MethodInvoker(screen.Close));
        }
    }
}
