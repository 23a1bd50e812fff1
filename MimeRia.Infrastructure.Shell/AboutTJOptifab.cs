/*
 * Fixed-size About dialog laid out in code. It shows a picture from the shell's resources and a
 * label whose text is read from the executing assembly's product attribute and version.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace MimeRia.Infrastructure.Shell
{
    /// <summary>Help About: the product's picture, name and version.</summary>
    public class AboutTJOptifab : Form
    {
        public AboutTJOptifab()
        {
            PictureBox picture = new PictureBox();
            picture.Image = Properties.Resources.TJ;
            // Stretches the resource picture to the 64 by 64 box, whatever its own size.
            picture.SizeMode = PictureBoxSizeMode.StretchImage;
            picture.SetBounds(12, 12, 64, 64);
            Label text = new Label();
            // The shell's own product and version, whichever program started it.
            Assembly shell = Assembly.GetExecutingAssembly();
            // The product name goes on the first line, then "Version " and the four-part assembly
            // version on a second.
            text.Text = ((AssemblyProductAttribute)Attribute.GetCustomAttribute(shell, typeof(AssemblyProductAttribute))).Product + "\nVersion " + shell.GetName().Version;
            text.SetBounds(90, 12, 250, 64);
            Button ok = new Button();
            ok.Text = "OK";
            ok.DialogResult = DialogResult.OK;
            ok.SetBounds(265, 90, 75, 23);
            this.Controls.AddRange(new Control[] { picture, text, ok });
            this.AcceptButton = ok;
            // OK is both accept and cancel button, so Enter and Esc both close with
            // DialogResult.OK.
            this.CancelButton = ok;
            // Fits the controls with a 12-pixel margin: the button ends at 265+75=340 across and
            // 90+23=113 down.
            this.ClientSize = new Size(352, 125);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "About";
        }
    }
}
