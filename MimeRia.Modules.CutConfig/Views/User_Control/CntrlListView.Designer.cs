using System.Windows.Forms;

namespace MimeRia.Modules.CutConfig.Views.User_Control
{
    public class CntrlListView : UserControl
    {        
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraButton Btncancel;
        private Infragistics.Win.Misc.UltraButton BtnOk;
        private ListView listView1;
    
        public CntrlListView()
        {
            InitializeComponent();
        }

        public ListView LVLocations
        {
            get{ return listView1;}
        }

        public Infragistics.Win.Misc.UltraButton BtnOK
        {
            get { return BtnOk; }
        }

        public Infragistics.Win.Misc.UltraButton BtnCancel
        {
            get { return Btncancel; }
        }

        private void listView1_DragDrop(object sender, DragEventArgs e)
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

        private void listView1_DragEnter(object sender, DragEventArgs e)
        {
            e.Effect = DragDropEffects.Move;
        }

        public void PopulateListView(string values)
        {           
            foreach (ListViewItem item in LVLocations.Items)
            {                              
                item.Checked = IsAvailable(values,item.Text);
            }
        }

        private bool IsAvailable(string values,string itemText)
        {
            foreach (string value in values.Split(",".ToCharArray()))
            {
                if (value == itemText)
                {
                    return true;
                }
            }
            return false;
        }



        private void listView1_ItemDrag(object sender, ItemDragEventArgs e)
        {
            listView1.DoDragDrop(e.Item, DragDropEffects.Move);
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
            System.Windows.Forms.ListViewItem listViewItem1 = new System.Windows.Forms.ListViewItem("Raw", "Raw");
            System.Windows.Forms.ListViewItem listViewItem2 = new System.Windows.Forms.ListViewItem("Infeed", "Infeed");
            System.Windows.Forms.ListViewItem listViewItem3 = new System.Windows.Forms.ListViewItem("Drops", "Drops");
            System.Windows.Forms.ListViewItem listViewItem4 = new System.Windows.Forms.ListViewItem("BPOutfeed", "BPOutfeed");
            System.Windows.Forms.ListViewItem listViewItem5 = new System.Windows.Forms.ListViewItem("CutPieces", "CutPieces");
            System.Windows.Forms.ListViewItem listViewItem6 = new System.Windows.Forms.ListViewItem("PrepullOutfeed", "PrepullOutfeed");
            this.Btncancel = new Infragistics.Win.Misc.UltraButton();
            this.BtnOk = new Infragistics.Win.Misc.UltraButton();
            this.listView1 = new System.Windows.Forms.ListView();
            this.SuspendLayout();
            // 
            // Btncancel
            // 
            this.Btncancel.Location = new System.Drawing.Point(88, 144);
            this.Btncancel.Name = "Btncancel";
            this.Btncancel.Size = new System.Drawing.Size(57, 23);
            this.Btncancel.TabIndex = 3;
            this.Btncancel.Text = "Cancel";
            // 
            // BtnOk
            // 
            this.BtnOk.Location = new System.Drawing.Point(28, 144);
            this.BtnOk.Name = "BtnOk";
            this.BtnOk.Size = new System.Drawing.Size(57, 23);
            this.BtnOk.TabIndex = 4;
            this.BtnOk.Text = "OK";
            // 
            // listView1
            // 
            this.listView1.AllowDrop = true;
            this.listView1.CheckBoxes = true;
            this.listView1.Dock = System.Windows.Forms.DockStyle.Top;
            listViewItem1.StateImageIndex = 0;
            listViewItem2.StateImageIndex = 0;
            listViewItem3.StateImageIndex = 0;
            listViewItem4.StateImageIndex = 0;
            listViewItem5.StateImageIndex = 0;
            listViewItem6.StateImageIndex = 0;
            this.listView1.Items.AddRange(new System.Windows.Forms.ListViewItem[] {
            listViewItem1,
            listViewItem2,
            listViewItem3,
            listViewItem4,
            listViewItem5,
            listViewItem6});
            this.listView1.Location = new System.Drawing.Point(0, 0);
            this.listView1.Name = "listView1";
            this.listView1.Scrollable = false;
            this.listView1.Size = new System.Drawing.Size(148, 141);
            this.listView1.TabIndex = 2;
            this.listView1.UseCompatibleStateImageBehavior = false;
            this.listView1.View = System.Windows.Forms.View.List;
            this.listView1.DragEnter += new System.Windows.Forms.DragEventHandler(this.listView1_DragEnter);
            this.listView1.DragDrop += new System.Windows.Forms.DragEventHandler(this.listView1_DragDrop);
            this.listView1.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.listView1_ItemDrag);            
            // 
            // CntrlListView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.Btncancel);
            this.Controls.Add(this.BtnOk);
            this.Controls.Add(this.listView1);
            this.Name = "CntrlListView";
            this.Size = new System.Drawing.Size(148, 184);
            this.ResumeLayout(false);
        }

        #endregion           
    }   
}
