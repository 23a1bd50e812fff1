using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace MimeRia.Modules.CutConfig.Views.User_Control
{
    public partial class CntrlLabelPriority : UserControl
    {
        public CntrlLabelPriority()
        {
            InitializeComponent();
        }
        /// <summary>
        /// 
        /// Retrun the label priority list view, on user selection received from the views
        /// and the stored value is compared and the item is checked to populate
        /// the CntrlLabelPriority ctrl
        /// </summary>
        public ListView LVLabelPriorities
        {
            get { return LVLabelPriority; }
        }
        /// <summary>
        /// 
        /// Return the control buttons to the specifi views to handle user actions 
        /// 
        /// </summary>
        public Infragistics.Win.Misc.UltraButton BtnOKLabelPriority
        {
            get { return BtnOk; }
        }
        /// <summary>
        /// 
        /// Return the control buttons to the specifi views to handle user actions 
        /// 
        /// </summary>
        public Infragistics.Win.Misc.UltraButton BtnCancelPriority
        {
            get { return Btncancel; }
        }

        private void LVLabelPriority_ItemDrag(object sender, ItemDragEventArgs e)
        {
            // The item itself is the drag data, stored under its type's full name, which DragDrop
            // looks for.
            LVLabelPriority.DoDragDrop(e.Item, DragDropEffects.Move);
        }

        private void LVLabelPriority_DragDrop(object sender, DragEventArgs e)
        {
            int x, y;
            ListView target = ((ListView)sender);
            
            Point name = target.PointToClient(new Point(e.X, e.Y));

             x = name.X;
             y = target.PointToClient(new Point(e.X, e.Y)).Y;

            if (e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", false) == true)
            {
                ListViewItem sourceItem = (ListViewItem)e.Data.GetData("System.Windows.Forms.ListViewItem");
                ListViewItem targetItem = ((ListView)sender).GetItemAt(x, y);
                // A drop on empty space appends.
                int targetIndex = targetItem != null ? targetItem.Index : target.Items.Count;

                // A clone goes in first because an item still in the list cannot be inserted
                // again. Since the original is removed afterwards, dragging Cart onto Hole gives
                // Plot, Cart, Hole.
                target.Items.Insert(targetIndex, (ListViewItem)sourceItem.Clone());
                sourceItem.Remove();

            }
        }

        private void LVLabelPriority_DragEnter(object sender, DragEventArgs e)
        {
            // Any drag is accepted as a move; the data is checked only on drop.
            e.Effect = DragDropEffects.Move;
        }

        /// <summary>
        /// 
        /// Populate the value to the label priority List view control.
        /// converct the values to the array list and read the values to LVLabelPriority list view to check the
        /// array list value existence and set the check =true
        /// 
        /// </summary>
        /// <param name="values"></param>

        public void PopulateListView(string values)
        {
            System.Collections.ArrayList arrltemp = new System.Collections.ArrayList();
            // values is a comma-separated list of priority names in stored order. A null string
            // throws here.
            arrltemp = MimeRia.Infrastructure.Library.Helper.bribeLioUtility.ConvertToArrayList(values.Split(",".ToCharArray()));
               
                foreach (ListViewItem item in LVLabelPriorities.CheckedItems)
                {
                    item.Checked = false;
                }

                // Names are trimmed before matching, so a space after a comma is allowed. Each
                // match moves to its position in the list and is checked, and unmatched names
                // still count toward positions. For example, "Hole, Cart" gives Hole and Cart
                // checked, followed by Plot, Intersect, Accessory and UserMember unchecked.
                foreach (string item in arrltemp)
                {
                    foreach (ListViewItem itemLv in LVLabelPriorities.Items)
                    {
                        if (item.Trim() == itemLv.Text)
                        {
                            itemLv.Remove();
                            LVLabelPriorities.Items.Insert(Math.Min(arrltemp.IndexOf(item), LVLabelPriorities.Items.Count), itemLv);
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
