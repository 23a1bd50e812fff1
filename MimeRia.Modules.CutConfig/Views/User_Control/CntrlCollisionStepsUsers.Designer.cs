using System.Windows.Forms;

namespace MimeRia.Modules.CutConfig.Views.User_Control
{
    public class CntrlCollisionStepsUsers : UserControl
    {        
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraButton Btncancel;
        private Infragistics.Win.Misc.UltraButton BtnOk;
        private System.Windows.Forms.ListView lvCollisionSteps;
        private Panel panel1;
    
        public CntrlCollisionStepsUsers()
        {
            InitializeComponent();
        }

        public ListView LVCollisionSteps
        {
            get{ return lvCollisionSteps;}
        }

        public Infragistics.Win.Misc.UltraButton BtnOKCollision
        {
            get { return BtnOk; }
        }

        public Infragistics.Win.Misc.UltraButton BtnCancelCollision
        {
            get { return Btncancel; }
        }

        private void lvCollisionSteps_ItemDrag(object sender, ItemDragEventArgs e)
        {
            lvCollisionSteps.DoDragDrop(e.Item, DragDropEffects.Move);
        }

        private void lvCollisionSteps_DragDrop(object sender, DragEventArgs e)
        {
            ListViewItem dragItem;
            ListView targetListView = (ListView)sender;
            int x, y;

            System.Drawing.Point targetPoint = targetListView.PointToClient(new System.Drawing.Point(e.X, e.Y));
            x = targetPoint.X;
            y = targetListView.PointToClient(new System.Drawing.Point(e.X, e.Y)).Y;
            //Ensure that the list item is dragged from a list view            
            if (e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", false))
            {
                //Retrieve the list item that is being dragged and drop onto another list view.                                
                dragItem = (ListViewItem)e.Data.GetData("System.Windows.Forms.ListViewItem");
                ListViewItem hitTest = ((ListView)sender).GetItemAt(x, y);
                int insertIndex = hitTest != null ? hitTest.Index : targetListView.Items.Count;
                targetListView.Items.Insert(insertIndex, (ListViewItem)dragItem.Clone());
                dragItem.Remove();//delete the dragged item from the source listview                
            }            
        }

        private void lvCollisionSteps_DragEnter(object sender, DragEventArgs e)
        {
            e.Effect = DragDropEffects.Move;
        }

        public void PopulateListView(string values)
        {            
            System.Collections.ArrayList FormDataCS = new System.Collections.ArrayList();   
            FormDataCS = MimeRia.Infrastructure.Library.Helper.bribeLioUtility.ConvertToArrayList(values.Split(",".ToCharArray()));
            if (FormDataCS.Count != 0)
            {
                foreach (ListViewItem item in LVCollisionSteps.CheckedItems)
                {
                    item.Checked = false;
                }

                foreach (string item in FormDataCS)
                {
                    foreach (ListViewItem checkitem in LVCollisionSteps.Items)
                    {
                        if (item == checkitem.Text)
                        {
                            checkitem.Remove();
                            LVCollisionSteps.Items.Insert(FormDataCS.IndexOf(item), checkitem);
                            checkitem.Checked = true;
                            break;
                        }
                    }
                }
                if (FormDataCS.Count > LVCollisionSteps.CheckedItems.Count)
                {
                    foreach (ListViewItem checkitem in LVCollisionSteps.Items)
                    {
                        if (checkitem.Text.ToUpper() == "MOVE")
                        {
                            checkitem.Checked = true;
                        }
                    }
                }
            }
        }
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
            System.Windows.Forms.ListViewItem listViewItem2 = new System.Windows.Forms.ListViewItem("AltLabel", "AltLabel");
            System.Windows.Forms.ListViewItem listViewItem3 = new System.Windows.Forms.ListViewItem("Truncate", "Truncate");
            this.Btncancel = new Infragistics.Win.Misc.UltraButton();
            this.BtnOk = new Infragistics.Win.Misc.UltraButton();
            this.lvCollisionSteps = new System.Windows.Forms.ListView();
            this.panel1 = new System.Windows.Forms.Panel();

            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // Btncancel
            //             
            this.Btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Btncancel.Location = new System.Drawing.Point(66, 141);
            this.Btncancel.Name = "Btncancel";
            this.Btncancel.Size = new System.Drawing.Size(57, 23);
            this.Btncancel.TabIndex = 1;
            this.Btncancel.Text = "Cancel";
            // 
            // BtnOk
            // 
            this.BtnOk.Location = new System.Drawing.Point(3, 141);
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
            listViewItem1.Tag = "Move";
            listViewItem2.StateImageIndex = 0;
            listViewItem2.Tag = "AltLabel";
            listViewItem3.StateImageIndex = 0;
            listViewItem3.Tag = "Truncate";            
            this.lvCollisionSteps.Items.AddRange(new System.Windows.Forms.ListViewItem[] {
            listViewItem1,
            listViewItem2,
            listViewItem3});
            this.lvCollisionSteps.Location = new System.Drawing.Point(2, 3);
            this.lvCollisionSteps.Name = "lvCollisionSteps";
            this.lvCollisionSteps.Scrollable = false;
            this.lvCollisionSteps.Size = new System.Drawing.Size(126, 115);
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
            this.panel1.Padding = new Padding(0, 0, 0, 30);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(133, 179);
            this.panel1.TabIndex = 1;
            // 
            // CntrlCollisionStepsUsers
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(panel1);            
            this.Name = "CntrlCollisionStepsUsers";
            this.Size = new System.Drawing.Size(133, 179);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);            
        }

        #endregion           
    }   
}
