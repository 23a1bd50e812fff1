using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// The loading screen: a small "Loading..." window with a marquee bar, shown on the calling (UI) thread
    /// while the shell and the modules load; closed by the id it was launched with. It has no thread of its
    /// own: under Mono all threads share one X connection, and a second thread's message loop takes X events
    /// that the UI thread waits for (a tree expanding its nodes then waits for ever).
    /// </summary>
    public class bribeLioProgressFormService : IiLevelProgressFormService, IiLevelProgressBarService
    {
        private readonly Dictionary<Guid, Form> screens = new Dictionary<Guid, Form>();

        public Guid LaunchLoadingScreen()
        {
            Guid id = Guid.NewGuid();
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
            lock (screens)
                screens[id] = screen;
            screen.Show();
            Application.DoEvents();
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
