namespace MimeRia.Modules.CutConfig.Views.User_Control
{
    partial class CntrlLabelPriority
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
            System.Windows.Forms.ListViewItem listViewItem1 = new System.Windows.Forms.ListViewItem("Cart", "Cart");
            System.Windows.Forms.ListViewItem listViewItem2 = new System.Windows.Forms.ListViewItem("Plot", "Plot");
            System.Windows.Forms.ListViewItem listViewItem3 = new System.Windows.Forms.ListViewItem("Hole", "Hole");
            System.Windows.Forms.ListViewItem listViewItem4 = new System.Windows.Forms.ListViewItem("Intersect", "Intersect");
            System.Windows.Forms.ListViewItem listViewItem5 = new System.Windows.Forms.ListViewItem("Accessory", "Accessory");
            System.Windows.Forms.ListViewItem listViewItem6 = new System.Windows.Forms.ListViewItem("UserMember", "UserMember");
            this.Btncancel = new Infragistics.Win.Misc.UltraButton();
            this.BtnOk = new Infragistics.Win.Misc.UltraButton();
            this.LVLabelPriority = new System.Windows.Forms.ListView();
            this.panel1 = new System.Windows.Forms.Panel();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // Btncancel
            // 
            this.Btncancel.Location = new System.Drawing.Point(89, 123);
            this.Btncancel.Name = "Btncancel";
            this.Btncancel.Size = new System.Drawing.Size(57, 23);
            this.Btncancel.TabIndex = 1;
            this.Btncancel.Text = "Cancel";
            // 
            // BtnOk
            // 
            this.BtnOk.Location = new System.Drawing.Point(27, 123);
            this.BtnOk.Name = "BtnOk";
            this.BtnOk.Size = new System.Drawing.Size(57, 23);
            this.BtnOk.TabIndex = 1;
            this.BtnOk.Text = "OK";
            // 
            // LVLabelPriority
            // 
            this.LVLabelPriority.AllowDrop = true;
            this.LVLabelPriority.CheckBoxes = true;
            this.LVLabelPriority.Dock = System.Windows.Forms.DockStyle.Fill;
            listViewItem1.StateImageIndex = 0;
            listViewItem2.StateImageIndex = 0;
            listViewItem3.StateImageIndex = 0;
            listViewItem4.StateImageIndex = 0;
            listViewItem5.StateImageIndex = 0;
            listViewItem6.StateImageIndex = 0;
            this.LVLabelPriority.Items.AddRange(new System.Windows.Forms.ListViewItem[] {
            listViewItem1,
            listViewItem2,
            listViewItem3,
            listViewItem4,
            listViewItem5,
            listViewItem6});
            this.LVLabelPriority.Location = new System.Drawing.Point(0, 0);
            this.LVLabelPriority.Name = "LVLabelPriority";
            this.LVLabelPriority.Scrollable = false;
            this.LVLabelPriority.Size = new System.Drawing.Size(148, 118);
            this.LVLabelPriority.TabIndex = 0;
            this.LVLabelPriority.UseCompatibleStateImageBehavior = false;
            this.LVLabelPriority.View = System.Windows.Forms.View.List;
            this.LVLabelPriority.DragEnter += new System.Windows.Forms.DragEventHandler(this.LVLabelPriority_DragEnter);
            this.LVLabelPriority.DragDrop += new System.Windows.Forms.DragEventHandler(this.LVLabelPriority_DragDrop);
            this.LVLabelPriority.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.LVLabelPriority_ItemDrag);
            // 
            // panel1
            // 
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.Btncancel);
            this.panel1.Controls.Add(this.BtnOk);
            this.panel1.Controls.Add(this.LVLabelPriority);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(0, 0, 0, 30);
            this.panel1.Size = new System.Drawing.Size(150, 150);
            this.panel1.TabIndex = 1;
            // 
            // CntrlLabelPriority
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.panel1);
            this.Name = "CntrlLabelPriority";
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraButton Btncancel;
        private Infragistics.Win.Misc.UltraButton BtnOk;
        private System.Windows.Forms.ListView LVLabelPriority;
        private System.Windows.Forms.Panel panel1;
    }
}
