namespace MimeRia.Modules.CutConfig.Views.User_Control
{
    partial class CntrlCollisionSteps
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.Windows.Forms.ListViewItem listViewItem1 = new System.Windows.Forms.ListViewItem("Move", "Move");
            System.Windows.Forms.ListViewItem listViewItem2 = new System.Windows.Forms.ListViewItem("Truncate", "Truncate");
            this.Btncancel = new Infragistics.Win.Misc.UltraButton();
            this.BtnOk = new Infragistics.Win.Misc.UltraButton();
            this.lvCollisionSteps = new System.Windows.Forms.ListView();
            this.panel1 = new System.Windows.Forms.Panel();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            this.Btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Btncancel.Location = new System.Drawing.Point(66, 72);
            this.Btncancel.Name = "Btncancel";
            this.Btncancel.Size = new System.Drawing.Size(57, 23);
            this.Btncancel.TabIndex = 1;
            this.Btncancel.Text = "Cancel";
            // 
            // BtnOk
            // 
            this.BtnOk.Location = new System.Drawing.Point(3, 72);
            this.BtnOk.Name = "BtnOk";
            this.BtnOk.Size = new System.Drawing.Size(57, 23);
            this.BtnOk.TabIndex = 1;
            this.BtnOk.Text = "OK";
            // 
            // lvCollisionSteps
            // 
            this.lvCollisionSteps.AllowDrop = true;
            this.lvCollisionSteps.CheckBoxes = true;
            listViewItem1.StateImageIndex = 0;
            listViewItem2.StateImageIndex = 0;
            this.lvCollisionSteps.Items.AddRange(new System.Windows.Forms.ListViewItem[] {
            listViewItem1,
            listViewItem2});
            this.lvCollisionSteps.Location = new System.Drawing.Point(2, 3);
            this.lvCollisionSteps.Name = "lvCollisionSteps";
            this.lvCollisionSteps.Scrollable = false;
            this.lvCollisionSteps.Size = new System.Drawing.Size(126, 63);
            this.lvCollisionSteps.TabIndex = 0;
            this.lvCollisionSteps.UseCompatibleStateImageBehavior = false;
            this.lvCollisionSteps.View = System.Windows.Forms.View.List;
            this.lvCollisionSteps.DragEnter += new System.Windows.Forms.DragEventHandler(this.lvCollisionSteps_DragEnter);
            this.lvCollisionSteps.DragDrop += new System.Windows.Forms.DragEventHandler(this.lvCollisionSteps_DragDrop);
            this.lvCollisionSteps.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.lvCollisionSteps_ItemDrag);
            // 
            // panel1
            // 
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.Btncancel);
            this.panel1.Controls.Add(this.BtnOk);
            this.panel1.Controls.Add(this.lvCollisionSteps);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(0, 0, 0, 30);
            this.panel1.Size = new System.Drawing.Size(133, 107);
            this.panel1.TabIndex = 1;
            // 
            // CntrlCollisionSteps
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.panel1);
            this.Name = "CntrlCollisionSteps";
            this.Size = new System.Drawing.Size(133, 107);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraButton Btncancel;
        private Infragistics.Win.Misc.UltraButton BtnOk;
        private System.Windows.Forms.ListView lvCollisionSteps;
        private System.Windows.Forms.Panel panel1;
    }
}
