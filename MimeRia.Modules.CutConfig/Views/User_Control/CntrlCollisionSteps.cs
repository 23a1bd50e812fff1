using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace MimeRia.Modules.CutConfig.Views.User_Control
{
    public partial class CntrlCollisionSteps : UserControl
    {
        public CntrlCollisionSteps()
        {
            InitializeComponent();
        }
        /// <summary>
        /// 
        /// Retrun the collision step list view, on user selection received from the views
        /// and the stored value is compared and the item is checked to populate
        /// the CntrlCollisionSteps collision ctrl
        /// </summary>
        public ListView LVCollisionSteps
        {
            get { return lvCollisionSteps; }
        }
        /// <summary>
        /// 
        /// Return the control buttons to the specifi views to handle user actions 
        /// 
        /// </summary>
        public Infragistics.Win.Misc.UltraButton BtnOKCollision
        {
            get { return BtnOk; }
        }
        /// <summary>
        /// 
        /// Return the control buttons to the specifi views to handle user actions 
        /// 
        /// </summary>
        public Infragistics.Win.Misc.UltraButton BtnCancelCollision
        {
            get { return Btncancel; }
        }
        
        private void lvCollisionSteps_ItemDrag(object sender, ItemDragEventArgs e)
        {
            // The dragged item itself is the drag data, stored under its type's full name, which
            // DragDrop checks for.
            lvCollisionSteps.DoDragDrop(e.Item, DragDropEffects.Move);
        }

        private void lvCollisionSteps_DragDrop(object sender, DragEventArgs e)
        {
            int x, y;
            ListView target = ((ListView)sender);
            
            // Drop coordinates arrive in screen space.
            Point name = target.PointToClient(new Point(e.X, e.Y));

            x = name.X;
            y = target.PointToClient(new Point(e.X, e.Y)).Y;

            if (e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", false) == true)
            {
                ListViewItem sourceItem = (ListViewItem)e.Data.GetData("System.Windows.Forms.ListViewItem");
                ListViewItem targetItem = ((ListView)sender).GetItemAt(x, y);
                // A drop below the last item or on empty space appends.
                int targetIndex = targetItem != null ? targetItem.Index : target.Items.Count;

                // A clone is inserted because an item still in a list cannot be inserted again. It
                // goes in before the original is removed: dragging A onto C in A,B,C gives B,A,C,
                // and dragging C onto A gives C,A,B.
                target.Items.Insert(targetIndex, (ListViewItem)sourceItem.Clone());
                sourceItem.Remove();

            }
        }

        private void lvCollisionSteps_DragEnter(object sender, DragEventArgs e)
        {
            // Every drag is accepted as a move. Only the drop checks the data.
            e.Effect = DragDropEffects.Move;
        }

        /// <summary>
        /// 
        /// Populate the value to the collision step List view control.
        /// converct the values to the array list and read the values to LVCollision list view to check the
        /// array list value existence and set the check =true
        /// 
        /// </summary>
        /// <param name="values"></param>
        public void PopulateListView(string values)
        {
            
                System.Collections.ArrayList arrltemp = new System.Collections.ArrayList();
                arrltemp = MimeRia.Infrastructure.Library.Helper.bribeLioUtility.ConvertToArrayList(values.Split(",".ToCharArray()));

                foreach (ListViewItem item in LVCollisionSteps.CheckedItems)
                {
                    item.Checked = false;
                }

                // Each name that matches an item exactly is moved to its position in the list and
                // checked. Unknown names are skipped but still count toward positions. Names are
                // not trimmed, so a space after a comma prevents a match. For example, "Truncate"
                // gives Truncate checked, then Move unchecked.
                foreach (string item in arrltemp)
                {
                    foreach (ListViewItem itemLv in LVCollisionSteps.Items)
                    {
                        if (item == itemLv.Text)
                        {
                            itemLv.Remove();
                            LVCollisionSteps.Items.Insert(Math.Min(arrltemp.IndexOf(item), LVCollisionSteps.Items.Count), itemLv);
                            itemLv.Checked = true;
                            // Leaving the inner loop right after the move keeps it from
                            // enumerating a changed collection.
                            break;
                        }
                    }
                }
            
        }
    }
}
