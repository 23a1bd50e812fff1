using System;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;

namespace MimeRia.Infrastructure.Shell
{
    /// <summary>The start-up picture that Main shows on its own thread while the program starts.</summary>
    public class Splash : Form
    {
        public Splash()
        {
            PictureBox picture = new PictureBox();
            picture.Dock = DockStyle.Fill;
            picture.SizeMode = PictureBoxSizeMode.StretchImage;
            picture.Image = Properties.Resources.Splash;
            this.Controls.Add(picture);
            this.ClientSize = new Size(400, 250);
            this.FormBorderStyle = FormBorderStyle.None;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.TopMost = true;
            this.Name = "Splash";
        }

        /// <summary>
        /// Main aborts the splash's thread; Mono, unlike Windows, keeps an ended thread's windows on screen, so the
        /// splash waits here while it is shown and is disposed when the abort comes.
        /// </summary>
        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            try { while (Visible) { Application.DoEvents(); Thread.Sleep(20); } }
            catch (ThreadAbortException) { Dispose(); }
        }
    }
}
