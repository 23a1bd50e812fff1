// Stand-in for the rows, cells, selections and UI elements of Infragistics.Win.UltraWinGrid.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinGrid
{
    // A row: a grid row of the first band, or a row of a child band read from its parent's list object.
    public class UltraGridRow
    {
        internal readonly UltraGrid Grid;
        internal DataGridViewRow View;
        internal readonly Dictionary<UltraGridColumn, object> Unbound = new Dictionary<UltraGridColumn, object>();
        internal int childIndex;
        ChildBandsCollection childBands;
        CellsCollection cells;
        bool selected;

        internal UltraGridRow(UltraGrid grid, UltraGridBand band, object item, UltraGridRow parent, int index)
        { Grid = grid; Band = band; ListObject = item; ParentRow = parent; childIndex = index; }

        public UltraGridBand Band { get; }
        public object ListObject { get; internal set; }
        public UltraGridRow ParentRow { get; internal set; }
        public int Index => ParentRow == null ? Grid.RootIndex(this) : childIndex;
        internal bool Expanded, InInit, IsNew;
        public CellsCollection Cells => cells ?? (cells = new CellsCollection(this));
        public ChildBandsCollection ChildBands => childBands ?? (childBands = new ChildBandsCollection(this));
        public virtual bool IsFilteredOut => !Band.ColumnFilters.Passes(this);
        public virtual bool IsGroupByRow => false;
        public bool IsTemplateAddRow => Template;
        internal bool Template;
        public bool IsAddRow => IsTemplateAddRow || Added;
        internal bool Added;
        bool dataChanged;
        public bool DataChanged { get => dataChanged || View != null && Grid.EditorChanged(View); internal set => dataChanged = value; }
        public bool Selected
        {
            get => View != null ? View.Selected : selected;
            set { if (View != null) View.Selected = value; else selected = value; }
        }
        public bool Activated
        {
            get => View != null && Grid.CurrentRow == View;
            set { if (value) Grid.ActiveRow = this; }
        }
        public bool Delete(bool displayPrompt) { if (displayPrompt && MessageBox.Show(Grid.FindForm(), "Delete this row?", "Delete Row", MessageBoxButtons.YesNo) != DialogResult.Yes) return false; Grid.DeleteRow(this); return true; }

        public object GetCellValue(UltraGridColumn column)
        {
            if (column.Property != null && ListObject != null) return column.Property.GetValue(ListObject);
            // An unset cell of an unbound column of a value type reads as that type's default.
            return Unbound.TryGetValue(column, out var v) ? v : column.DefaultCellValue ?? (column.Property == null && column.DataType != null && column.DataType.IsValueType ? Activator.CreateInstance(column.DataType) : null);
        }

        internal void SetCellValue(UltraGridColumn column, object value)
        {
            if (column.Property != null && ListObject != null)
            {
                Grid.Syncing = true;
                try { column.Property.SetValue(ListObject, UltraGrid.ConvertTo(value, column.Property.PropertyType, ListObject)); }
                finally { Grid.Syncing = false; }
                DataChanged = true;
            }
            else Unbound[column] = value;
            Grid.ShowValue(this, column);
        }
    }

    public class UltraGridGroupByRow : UltraGridRow
    {
        internal UltraGridGroupByRow(UltraGrid grid, UltraGridBand band) : base(grid, band, null, null, 0) { Rows = new RowsCollection(band); }
        internal string Key;
        public override bool IsGroupByRow => true;
        public override bool IsFilteredOut => Rows.List.TrueForAll(r => r.IsFilteredOut);
        public UltraGridColumn Column { get; internal set; }
        public object Value { get; internal set; }
        public string Description { get; set; }
        public RowsCollection Rows { get; }
    }

    public class UltraGridCell
    {
        Activation? activation;
        Appearance appearance;
        internal UltraGridCell(UltraGridRow row, UltraGridColumn column) { Row = row; Column = column; }
        public UltraGridRow Row { get; }
        public UltraGridColumn Column { get; }
        internal DataGridViewCell View { get { int i = Row.View == null || Row.View.DataGridView == null ? -1 : Row.Grid.SlotOf(Row, Column); return i < 0 ? null : Row.View.Cells[i]; } }
        public object Value { get => Row.GetCellValue(Column); set => Row.SetCellValue(Column, value); }
        public string Text
        {
            get
            {
                if (IsInEditMode) return Row.Grid.EditingControl?.Text ?? "";
                var v = Value;
                if (Column.ValueList != null) return Column.ValueList.TextOf(v);
                if (v is IFormattable f && Column.Format != null) return f.ToString(Column.Format, null);
                return v == null || v is DBNull ? "" : v.ToString();
            }
        }
        public bool IgnoreRowColActivation { get; set; }
        public Activation Activation
        {
            get => activation ?? Column.CellActivation;
            set { activation = value; if (View != null) View.ReadOnly = value != Activation.AllowEdit; }
        }
        public Appearance Appearance => appearance ?? (appearance = new Appearance { Changed = a => { if (View != null) a.ApplyTo(View.Style); } });
        internal Appearance Own => appearance;
        public bool IsInEditMode => Row.Grid.IsCurrentCellInEditMode && Row.Grid.CurrentCell == View && View != null;
        public bool CanEnterEditMode => View != null && !View.ReadOnly && Activation == Activation.AllowEdit;
        public EmbeddableEditorBase EditorResolved
        {
            get
            {
                var box = IsInEditMode ? Row.Grid.EditingControl as TextBoxBase : null;
                return box == null ? null : Column.MaskInput != null ? new EditorWithMask(box) : new EmbeddableEditorBase(box);
            }
        }
        public void CancelUpdate() { if (IsInEditMode) Row.Grid.CancelEdit(); }
        public void Activate() => Row.Grid.ActiveCell = this;
    }

    public class CellsCollection : IEnumerable<UltraGridCell>
    {
        readonly UltraGridRow row;
        readonly Dictionary<UltraGridColumn, UltraGridCell> map = new Dictionary<UltraGridColumn, UltraGridCell>();
        internal CellsCollection(UltraGridRow row) { this.row = row; }
        public int Count => row.Band.Columns.Count;
        public UltraGridCell this[UltraGridColumn column] { get { if (!map.TryGetValue(column, out var c)) map[column] = c = new UltraGridCell(row, column); return c; } }
        public UltraGridCell this[string key] => this[row.Band.Columns[key]];
        public UltraGridCell this[int index] => this[row.Band.Columns[index]];
        public IEnumerator<UltraGridCell> GetEnumerator() { foreach (UltraGridColumn c in row.Band.Columns) yield return this[c]; }
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class RowsCollection : IEnumerable<UltraGridRow>
    {
        internal readonly List<UltraGridRow> List;
        internal RowsCollection(UltraGridBand band, List<UltraGridRow> rows = null) { Band = band; List = rows ?? new List<UltraGridRow>(); }
        public UltraGridBand Band { get; }
        public int Count => List.Count;
        public UltraGridRow this[int i] => List[i];
        public int IndexOf(UltraGridRow row) => List.IndexOf(row);
        public UltraGridRow TemplateAddRow => Band?.Grid?.TemplateRow();
        public void Move(UltraGridRow row, int index) => Band.Grid.MoveRow(row, index);
        public void ExpandAll(bool recursive = false) => Expand(true, recursive);
        public void CollapseAll(bool recursive = false) => Expand(false, recursive);
        void Expand(bool on, bool recursive)
        {
            foreach (var r in List) { r.Grid.Expand(r, on); if (recursive) foreach (UltraGridChildBand c in r.ChildBands) c.Rows.Expand(on, true); }
            if (Band?.Grid != null && (Band.ParentBand == null || !recursive)) Band.Grid.Relayout();
        }
        public SummaryValuesCollection SummaryValues
        {
            get
            {
                var r = new SummaryValuesCollection();
                if (Band != null) foreach (var s in Band.Summaries) r.Add(new SummaryValue(s, s.Compute(this)));
                return r;
            }
        }
        public IEnumerator<UltraGridRow> GetEnumerator() => List.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class UltraGridChildBand
    {
        readonly UltraGridRow parent;
        readonly RowsCollection fixedRows;
        List<UltraGridRow> rows = new List<UltraGridRow>();
        internal UltraGridChildBand(UltraGridRow parent, UltraGridBand band, RowsCollection fixedRows = null) { this.parent = parent; Band = band; this.fixedRows = fixedRows; }
        public UltraGridBand Band { get; }
        public int Index => Band.Index;

        // The rows of the child list, kept while the list holds the same objects.
        public RowsCollection Rows
        {
            get
            {
                if (fixedRows != null) return fixedRows;
                var items = new List<object>();
                if (Band.ChildProperty?.GetValue(parent.ListObject) is IEnumerable e) foreach (var o in e) items.Add(o);
                bool same = items.Count == rows.Count;
                for (int i = 0; same && i < items.Count; i++) same = ReferenceEquals(items[i], rows[i].ListObject) || Equals(items[i], rows[i].ListObject);
                if (!same)
                {
                    rows = new List<UltraGridRow>();
                    for (int i = 0; i < items.Count; i++) rows.Add(new UltraGridRow(parent.Grid, Band, items[i], parent, i));
                    foreach (var r in rows) parent.Grid.RaiseInitializeRow(r, false);
                }
                UltraGrid.SortList(rows, Band);
                for (int i = 0; i < rows.Count; i++) rows[i].childIndex = i;
                return new RowsCollection(Band, rows);
            }
        }
    }

    public class ChildBandsCollection : IEnumerable<UltraGridChildBand>
    {
        readonly List<UltraGridChildBand> list = new List<UltraGridChildBand>();
        internal ChildBandsCollection(UltraGridRow row)
        {
            if (row is UltraGridGroupByRow g) list.Add(new UltraGridChildBand(g, g.Band, g.Rows));
            else if (row.Band.Layout != null)
                foreach (UltraGridBand b in row.Band.Layout.Bands) if (b.ParentBand == row.Band && b.ChildProperty != null) list.Add(new UltraGridChildBand(row, b));
        }
        public int Count => list.Count;
        public UltraGridChildBand this[int i] => list[i];
        public UltraGridChildBand this[string key] => list.Find(c => c.Band.Key == key);
        public IEnumerator<UltraGridChildBand> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class SelectedRowsCollection : IEnumerable<UltraGridRow>
    {
        readonly UltraGrid grid;
        readonly List<UltraGridRow> list = new List<UltraGridRow>();
        internal SelectedRowsCollection(UltraGrid grid)
        {
            this.grid = grid;
            foreach (DataGridViewRow v in grid.SelectedRows) if (v.Tag is UltraGridRow r && !r.Template) list.Add(r);
            list.Sort((a, b) => a.View.Index.CompareTo(b.View.Index));
        }
        public int Count => list.Count;
        public UltraGridRow this[int i] => list[i];
        public void Clear() => grid.ClearSelection();
        public IEnumerator<UltraGridRow> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class Selected
    {
        readonly UltraGrid grid;
        internal Selected(UltraGrid grid) { this.grid = grid; }
        public SelectedRowsCollection Rows => new SelectedRowsCollection(grid);
    }

    public class HeaderUIElement : UIElement
    {
        internal HeaderUIElement(UIElement parent, UltraGridColumn column) : base(parent, column, column?.Header) { }
    }

    internal class CellUIElement : UIElement
    {
        internal CellUIElement(UIElement parent, UltraGridCell cell) : base(parent, cell, cell.Row, cell.Column) { }
    }

    // The element of the whole grid: finds the row, cell or header under a point.
    public class GridUIElement : UIElement
    {
        readonly UltraGrid grid;
        internal GridUIElement(UltraGrid grid) : base(null, grid) { this.grid = grid; Rect = grid.ClientRectangle; }

        public UIElement ElementFromPoint(Point p)
        {
            var h = grid.HitTest(p.X, p.Y);
            var column = h.ColumnIndex >= 0 ? grid.Columns[h.ColumnIndex].Tag as UltraGridColumn : null;
            if (h.Type == DataGridViewHitTestType.ColumnHeader) return new HeaderUIElement(this, column);
            var row = h.RowIndex >= 0 ? grid.Wrap(grid.Rows0(h.RowIndex)) : null;
            if (row == null) return this;
            var rowElement = new RowUIElement(this, row);
            return column == null ? rowElement : new CellUIElement(rowElement, row.Cells[column]);
        }

        class RowUIElement : UIElement { internal RowUIElement(UIElement parent, UltraGridRow row) : base(parent, row) { } }
    }
}
