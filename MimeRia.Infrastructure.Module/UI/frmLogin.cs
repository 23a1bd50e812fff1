/*
 * Login dialog laid out in code behind IiLevelLoginView. ShowLoginWindow shows it modally and
 * returns true only when the Login button closes it. The read-only properties then give what was
 * entered: user name and server trimmed, and the password exactly as typed.
 */
using System.Data.SqlClient;
using System.Drawing;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Library.Helper;

namespace MimeRia.Infrastructure.Module.UI
{
    /// <summary>
    /// The login dialog: user name, password, database server and remember password, filled from the
    /// last login's user settings (the server, when none was saved, from the dsn). Asked again after a
    /// refused login, it keeps the user and server and clears the password.
    /// </summary>
    public class frmLogin : Form, IiLevelLoginView
    {
        private TextBox txtUserName = new TextBox();
        private TextBox txtPassword = new TextBox();
        private TextBox txtDBServer = new TextBox();
        private CheckBox chkRememberPassword = new CheckBox();
        /// <summary>
        /// Set on the first ShowLoginWindow, so user settings are read only once for each form, and
        /// later calls keep what the user typed.
        /// </summary>
        private bool filled;

        public frmLogin()
        {
            InitializeComponent();
        }

        public string UserID { get { return txtUserName.Text.Trim(); } }
        public string Password { get { return txtPassword.Text; } }
        public string DBServerName { get { return txtDBServer.Text.Trim(); } }
        public bool RememberPasswordCheckBox { get { return chkRememberPassword.Checked; } }

        public bool ShowLoginWindow()
        {
            if (!filled)
            {
                UserSettings settings = bribeLioUtility.GetUserSettings();
                txtUserName.Text = settings.LastLoginUserName;
                // With no saved server, the Data Source part of the configured connection string
                // fills the box.
                txtDBServer.Text = string.IsNullOrEmpty(settings.DBServerName) ? new SqlConnectionStringBuilder(Config.Dsn).DataSource : settings.DBServerName;
                chkRememberPassword.Checked = settings.IsRememberPasswordChecked;
                txtPassword.Text = settings.IsRememberPasswordChecked ? settings.LastLoginPassword : string.Empty;
                filled = true;
            }
            else
                txtPassword.Text = string.Empty;
            // Focus goes to the user name when it is empty, and otherwise to the password, which a
            // retry has just cleared.
            ActiveControl = txtUserName.Text.Length == 0 ? txtUserName : txtPassword;
            return ShowDialog() == DialogResult.OK;
        }

        public DialogResult ShowMessage(string message, string title)
        {
            return MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }

        /// <summary>
        /// Rows are 30 pixels apart; for example, row i=2 puts the server box at y 72. The check
        /// box sits at 100 and the buttons at 130. Enter presses Login and Esc presses Cancel.
        /// </summary>
        private void InitializeComponent()
        {
            string[] captions = { "User Name:", "Password:", "Database Server:" };
            TextBox[] boxes = { txtUserName, txtPassword, txtDBServer };
            for (int i = 0; i < boxes.Length; i++)
            {
                Label label = new Label();
                label.Text = captions[i];
                label.SetBounds(12, 15 + i * 30, 100, 20);
                boxes[i].SetBounds(115, 12 + i * 30, 190, 20);
                this.Controls.Add(label);
                this.Controls.Add(boxes[i]);
            }
            txtUserName.Name = "txtUserName";
            txtPassword.Name = "txtPassword";
            txtPassword.UseSystemPasswordChar = true;
            txtDBServer.Name = "txtDBServer";
            chkRememberPassword.Name = "chkRememberPassword";
            chkRememberPassword.Text = "Remember Password";
            chkRememberPassword.SetBounds(115, 100, 190, 20);
            Button ok = new Button();
            ok.Text = "Login";
            ok.DialogResult = DialogResult.OK;
            ok.SetBounds(149, 130, 75, 23);
            Button cancel = new Button();
            cancel.Text = "Cancel";
            cancel.DialogResult = DialogResult.Cancel;
            cancel.SetBounds(230, 130, 75, 23);
            this.Controls.AddRange(new Control[] { chkRememberPassword, ok, cancel });
            this.AcceptButton = ok;
            this.CancelButton = cancel;
            this.ClientSize = new Size(317, 165);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmLogin";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Login";
        }
    }
}
