// Stand-in for Infragistics.Win.UltraWinGrid.UltraGridColumnChooser: a checked list of the source grid's columns that shows or hides them.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridColumnChooser : UserControl, ISupportInitialize
    {
        readonly CheckedListBox box = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true, IntegralHeight = false };
        bool filling;

        public UltraGridColumnChooser()
        {
            Controls.Add(box);
            box.ItemCheck += (s, e) => { if (!filling && box.Items[e.Index] is Item i) i.Column.Hidden = e.NewValue != CheckState.Checked; };
        }

        public UltraGridLayout DisplayLayout { get; } = new UltraGridLayout(null);
        public UltraGrid SourceGrid { get; set; }
        public ColumnDisplayOrder ColumnDisplayOrder { get; set; }
        public ColumnChooserStyle Style { get; set; }
        public string SerializedCurrentBandKey { get; set; }
        public string StyleSetName { get; set; }
        public bool SyncLookWithSourceGrid { get; set; }

        protected override void OnVisibleChanged(EventArgs e)
        {
            base.OnVisibleChanged(e);
            // The list is filled only when the chooser becomes visible and ignores Style, so later
            // column changes on the grid do not show until then, unlike the real chooser.
            if (!Visible || SourceGrid == null || SourceGrid.DisplayLayout.Bands.Count == 0) return;
            filling = true;
            box.Items.Clear();
            var band = SourceGrid.DisplayLayout.Bands[SerializedCurrentBandKey] ?? SourceGrid.DisplayLayout.Bands[0];
            foreach (UltraGridColumn c in band.Columns)
                if (c.ExcludeFromColumnChooser != ExcludeFromColumnChooser.True) box.Items.Add(new Item { Column = c }, !c.Hidden);
            if (ColumnDisplayOrder == ColumnDisplayOrder.Alphabetical || ColumnDisplayOrder == ColumnDisplayOrder.AlphabeticalByBand) box.Sorted = true;
            filling = false;
        }

        class Item
        {
            internal UltraGridColumn Column;
            public override string ToString() => Column.ColumnChooserCaption ?? Column.Header.Caption;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
