/*
 * License dialog laid out in code: a vertically scrolling, read-only multiline box and a single OK
 * button.
 */
using System.Drawing;
using System.Windows.Forms;

namespace MimeRia.Infrastructure.Shell
{
    /// <summary>View License: the licence text (the resource LicenseText) in a read-only box.</summary>
    public class LicenseAgreement : Form
    {
        public LicenseAgreement()
        {
            TextBox text = new TextBox();
            text.Multiline = true;
            text.ReadOnly = true;
            text.ScrollBars = ScrollBars.Vertical;
            // ResourceManager.GetString returns null when no resource has that name, which leaves
            // the box empty.
            text.Text = Properties.Resources.ResourceManager.GetString("LicenseText");
            text.SetBounds(12, 12, 460, 300);
            Button ok = new Button();
            ok.Text = "OK";
            ok.DialogResult = DialogResult.OK;
            ok.SetBounds(397, 322, 75, 23);
            this.Controls.AddRange(new Control[] { text, ok });
            // Enter and Esc both press OK.
            this.AcceptButton = ok;
            this.CancelButton = ok;
            // 484 = 12+460+12 across; 357 = 322+23+12 down, below the button.
            this.ClientSize = new Size(484, 357);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "License Agreement";
        }
    }
}
