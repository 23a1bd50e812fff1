// Stand-in for the layout objects of Infragistics.Win.UltraWinGrid: layout, override, bands, columns, summaries and filters.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridOverride
    {
        public Appearance ActiveCellAppearance { get; set; }
        public Appearance ActiveRowAppearance { get; set; }
        public Appearance CardAreaAppearance { get; set; }
        public Appearance CellAppearance { get; set; }
        public Appearance CellButtonAppearance { get; set; }
        public Appearance EditCellAppearance { get; set; }
        public Appearance GroupByRowAppearance { get; set; }
        public Appearance GroupBySummaryValueAppearance { get; set; }
        public Appearance HeaderAppearance { get; set; }
        public Appearance HotTrackRowAppearance { get; set; }
        public Appearance RowAppearance { get; set; }
        public Appearance RowPreviewAppearance { get; set; }
        public Appearance SelectedCellAppearance { get; set; }
        public Appearance SelectedRowAppearance { get; set; }
        public Appearance SummaryFooterAppearance { get; set; }
        public Appearance SummaryFooterCaptionAppearance { get; set; }
        public Appearance SummaryValueAppearance { get; set; }
        public Appearance TemplateAddRowAppearance { get; set; }
        public DefaultableBoolean AllowDelete { get; set; }
        public DefaultableBoolean AllowUpdate { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public DefaultableBoolean RowSelectors { get; set; }
        public DefaultableBoolean SummaryFooterCaptionVisible { get; set; }
        public DefaultableBoolean WrapHeaderText { get; set; }
        public AllowAddNew AllowAddNew { get; set; }
        public AllowColMoving AllowColMoving { get; set; }
        public AllowColSizing AllowColSizing { get; set; }
        public AllowColSwapping AllowColSwapping { get; set; }
        public AllowRowSummaries AllowRowSummaries { get; set; }
        public RowLayoutSizing AllowRowLayoutCellSizing { get; set; }
        public RowLayoutSizing AllowRowLayoutLabelSizing { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public UIElementButtonStyle ButtonStyle { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public int CellPadding { get; set; }
        public ColumnAutoSizeMode ColumnAutoSizeMode { get; set; }
        public ColumnSizingArea ColumnSizingArea { get; set; }
        public int DefaultRowHeight { get; set; }
        public ShowExpansionIndicator ExpansionIndicator { get; set; }
        public FilterUIType FilterUIType { get; set; }
        public FixedHeaderIndicator FixedHeaderIndicator { get; set; }
        public string GroupByRowDescriptionMask { get; set; }
        public GroupByRowExpansionStyle GroupByRowExpansionStyle { get; set; }
        public GroupByRowInitialExpansionState GroupByRowInitialExpansionState { get; set; }
        public int GroupByRowPadding { get; set; }
        public int GroupByRowSpacingAfter { get; set; }
        public int GroupByRowSpacingBefore { get; set; }
        public GroupBySummaryDisplayStyle GroupBySummaryDisplayStyle { get; set; }
        public HeaderClickAction HeaderClickAction { get; set; }
        public HeaderPlacement HeaderPlacement { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public int MaxSelectedCells { get; set; }
        public int MaxSelectedRows { get; set; }
        public MergedCellContentArea MergedCellContentArea { get; set; }
        public RowSelectorHeaderStyle RowSelectorHeaderStyle { get; set; }
        public HeaderStyle RowSelectorStyle { get; set; }
        public RowSizing RowSizing { get; set; }
        public RowSizingArea RowSizingArea { get; set; }
        public int RowSizingAutoMaxLines { get; set; }
        public int RowSpacingAfter { get; set; }
        public int RowSpacingBefore { get; set; }
        public SelectType SelectTypeCell { get; set; }
        public SelectType SelectTypeCol { get; set; }
        public SelectType SelectTypeRow { get; set; }
        public SummaryDisplayAreas SummaryDisplayArea { get; set; }
        public SupportDataErrorInfo SupportDataErrorInfo { get; set; }
    }

    public class GroupByBox
    {
        public Appearance Appearance { get; set; }
        public Appearance BandLabelAppearance { get; set; }
        public Appearance PromptAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public bool Hidden { get; set; }
    }

    public class EmptyRowSettings { public bool ShowEmptyRows { get; set; } }

    /// <summary>
    /// The width argument is ignored and this region has no other members in the stub, whereas the
    /// library's column scroll region keeps its extent and position.
    /// </summary>
    public class ColScrollRegion { public ColScrollRegion(int width) { } }
    public class ColScrollRegionsCollection : List<ColScrollRegion> { }
    public class RowScrollRegion
    {
        internal UltraGrid Grid;
        /// <summary>
        /// The height argument is ignored here, unlike the library's region, which takes it as its
        /// extent. The position is read from and written to the grid's first displayed row instead,
        /// and a value outside 0 to RowCount minus 1 is dropped without error.
        /// </summary>
        public RowScrollRegion(int height) { }
        public int ScrollPosition { get => Grid?.FirstDisplayedScrollingRowIndex ?? 0; set { if (Grid != null && value >= 0 && value < Grid.RowCount) Grid.FirstDisplayedScrollingRowIndex = value; } }
        public RowsCollection VisibleRows => Grid.DisplayedRows();
    }
    public class RowScrollRegionsCollection : List<RowScrollRegion> { }

    public class UltraGridLayout
    {
        internal readonly UltraGrid Grid;
        internal UltraGridLayout(UltraGrid grid) { Grid = grid; Bands = new BandsCollection(this); BandsSerializer = Bands; RowScrollRegions.Add(new RowScrollRegion(0) { Grid = grid }); }
        public UltraGridOverride Override { get; } = new UltraGridOverride();
        public BandsCollection Bands { get; }
        public BandsCollection BandsSerializer { get; }
        public ColScrollRegionsCollection ColScrollRegions { get; } = new ColScrollRegionsCollection();
        public RowScrollRegionsCollection RowScrollRegions { get; } = new RowScrollRegionsCollection();
        public GroupByBox GroupByBox { get; } = new GroupByBox();
        public ValueListsCollection ValueLists { get; } = new ValueListsCollection();
        public EmptyRowSettings EmptyRowSettings { get; } = new EmptyRowSettings();
        public Appearance Appearance { get; set; }
        public Appearance CaptionAppearance { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public DefaultableBoolean ColumnChooserEnabled { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public int MaxBandDepth { get; set; }
        public int InterBandSpacing { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public Scrollbars Scrollbars { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public AutoFitStyle AutoFitStyle { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
        public RowConnectorStyle RowConnectorStyle { get; set; }
        public bool UseFixedHeaders { get; set; }
        public bool PriorityScrolling { get; set; }
        public Image FilterDropDownButtonImage { get; set; }
        public Image FilterDropDownButtonImageActive { get; set; }
        public void ResetFilterDropDownButtonImage() => FilterDropDownButtonImage = null;
        public RowsCollection Rows => Grid?.Rows;
        public GridUIElement UIElement => new GridUIElement(Grid);
    }

    public class BandsCollection : IEnumerable<UltraGridBand>
    {
        readonly UltraGridLayout layout;
        internal readonly List<UltraGridBand> List = new List<UltraGridBand>();
        internal BandsCollection(UltraGridLayout layout) { this.layout = layout; }
        public int Count => List.Count;
        public UltraGridBand this[int i] => List[i];
        public UltraGridBand this[string key] => List.Find(b => string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase));
        public void Add(UltraGridBand band)
        {
            band.Layout = layout;
            int i = List.FindIndex(b => b.Auto && (b.Key == band.Key && b.ParentIndex == band.ParentIndex || band.ParentIndex < 0 && b.Index == 0));
            if (i >= 0) { band.Index = i; List[i] = band; band.Changed(); return; }
            band.Index = List.Count; List.Add(band);
        }
        public IEnumerator<UltraGridBand> GetEnumerator() => List.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class BandHeader
    {
        public Appearance Appearance { get; set; }
        public string Caption { get; set; }
    }

    public class UltraGridBand
    {
        internal int ParentIndex;
        internal PropertyDescriptor ChildProperty;
        internal bool Auto;
        public UltraGridBand(string key, int parentIndex) { Key = key; ParentIndex = parentIndex; Columns = new ColumnsCollection(this); Summaries = new SummarySettingsCollection(this); ColumnFilters = new ColumnFiltersCollection(this); SortedColumns = new SortedColumnsCollection(this); }
        public string Key { get; internal set; }
        public int Index { get; internal set; }
        public UltraGridLayout Layout { get; internal set; }
        public UltraGridBand ParentBand => ParentIndex < 0 || Layout == null ? null : Layout.Bands[ParentIndex];
        public ColumnsCollection Columns { get; }
        public UltraGridOverride Override { get; } = new UltraGridOverride();
        public SummarySettingsCollection Summaries { get; }
        public ColumnFiltersCollection ColumnFilters { get; }
        public SortedColumnsCollection SortedColumns { get; }
        public BandHeader Header { get; } = new BandHeader();
        public bool UseRowLayout { get; set; }
        public bool Hidden { get; set; }
        public bool HeaderVisible { get; set; }
        public bool Expandable { get; set; }
        public int Indentation { get; set; }
        public string SummaryFooterCaption { get; set; }
        public string AddButtonCaption { get; set; }
        internal UltraGrid Grid => Layout?.Grid;
        public UltraGridRow AddNew() => Grid?.AddNewRow(this);

        // A setting of the band's override, else the layout's.
        internal T Setting<T>(Func<UltraGridOverride, T> get)
        {
            var v = get(Override);
            return !Equals(v, default(T)) || Layout == null ? v : get(Layout.Override);
        }
        internal void Changed() => Grid?.LayoutChanged(this);
    }

    public class ColumnsCollection : IEnumerable<UltraGridColumn>
    {
        readonly UltraGridBand band;
        internal readonly List<UltraGridColumn> List = new List<UltraGridColumn>();
        internal ColumnsCollection(UltraGridBand band) { this.band = band; }
        public int Count => List.Count;
        public UltraGridColumn this[int i] => List[i];
        public UltraGridColumn this[string key] => List.Find(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase)) ?? throw new ArgumentException("Key not found: " + key);
        public bool Exists(string key) => List.Exists(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase));
        public UltraGridColumn Add(string key) { var c = new UltraGridColumn(key); AddRange(new object[] { c }); return c; }
        public void AddRange(object[] columns)
        {
            foreach (UltraGridColumn c in columns) { c.Band = band; c.Index = List.Count; List.Add(c); if (c.SortIndicator == SortIndicator.Ascending || c.SortIndicator == SortIndicator.Descending) band.SortedColumns.List.Add(c); }
            var sorted = band.SortedColumns.List.OrderBy(c => c.SortPosition).ToList();
            band.SortedColumns.List.Clear(); band.SortedColumns.List.AddRange(sorted);
            band.Changed();
        }
        public IEnumerator<UltraGridColumn> GetEnumerator() => List.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class ColumnHeader
    {
        internal UltraGridColumn Column;
        string caption;
        public int VisiblePosition { get; set; }
        public Appearance Appearance { get; set; }
        public string Caption { get => caption ?? Column?.Key; set { caption = value; Column?.Changed(); } }
        public bool Fixed { get; set; }
        public FixedHeaderIndicator FixedHeaderIndicator { get; set; }
    }

    public class RowLayoutColumnInfo
    {
        public Size ActualCellSize { get; set; }
        public Size ActualLabelSize { get; set; }
        public Size PreferredCellSize { get; set; }
        public Size PreferredLabelSize { get; set; }
        public int OriginX { get; set; }
        public int OriginY { get; set; }
        public int SpanX { get; set; }
        public int SpanY { get; set; }
        public LabelPosition LabelPosition { get; set; }
        public int LabelSpan { get; set; }
    }

    public class UltraGridColumn
    {
        bool hidden;
        int width;
        Activation activation;
        ValueList valueList;
        ColumnStyle style;
        SortIndicator sort;
        internal PropertyDescriptor Property;
        internal bool Chaptered;
        internal System.Windows.Forms.DataGridViewColumn View;

        public UltraGridColumn(string key) { Key = key; Header.Column = this; }
        /// <summary>
        /// The index and value-list arguments of these overloads are ignored, and Index is set only
        /// when the column is added through ColumnsCollection, whereas the library's constructors
        /// keep the values they are given.
        /// </summary>
        public UltraGridColumn(string key, int index) : this(key) { }
        public UltraGridColumn(string key, int index, int valueListIndex) : this(key) { }
        /// <summary>
        /// The index and valueList arguments are ignored in this stub. Only the sort indicator,
        /// sort position and group-by flag are kept, and they are set directly, without joining the
        /// band's sorted columns until AddRange files the column.
        /// </summary>
        public UltraGridColumn(string key, int index, object valueList, int sortIndex, SortIndicator sortIndicator, bool groupBy) : this(key) { sort = sortIndicator; IsGroupByColumn = groupBy; SortPosition = sortIndex; }
        internal bool IsGroupByColumn;
        internal int SortPosition = int.MaxValue;

        public string Key { get; set; }
        public int Index { get; internal set; }
        public UltraGridBand Band { get; internal set; }
        public ColumnHeader Header { get; } = new ColumnHeader();
        public RowLayoutColumnInfo RowLayoutColumnInfo { get; } = new RowLayoutColumnInfo();
        public bool Hidden { get => hidden; set { hidden = value; Changed(); } }
        public int Width { get => View?.Width ?? width; set { width = value; if (View != null && value > 0) View.Width = value; } }
        internal int WidthSet => View?.Width ?? width;
        public Activation CellActivation { get => activation; set { activation = value; Changed(); } }
        public ValueList ValueList { get => valueList; set { valueList = value; Changed(); } }
        public ColumnStyle Style { get => style; set { style = value; Changed(); } }
        internal SortIndicator SortIndicatorField { set => sort = value; }
        public SortIndicator SortIndicator
        {
            get => sort;
            set
            {
                sort = value;
                if (Band == null) return;
                Band.SortedColumns.List.Remove(this);
                if (value == SortIndicator.Ascending || value == SortIndicator.Descending) Band.SortedColumns.List.Add(this);
                Band.Grid?.SortRows();
            }
        }
        public IComparer SortComparer { get; set; }
        public Type DataType { get; set; }
        public bool IsReadOnly => Property != null && Property.IsReadOnly;
        public Appearance CellAppearance { get; set; }
        public Appearance CellButtonAppearance { get; set; }
        public Appearance FilterCellAppearance { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public DefaultableBoolean HiddenWhenGroupBy { get; set; }
        public DefaultableBoolean FilterClearButtonVisible { get; set; }
        public DefaultableBoolean AutoSizeEdit { get; set; }
        public AllowRowSummaries AllowRowSummaries { get; set; }
        public ExcludeFromColumnChooser ExcludeFromColumnChooser { get; set; }
        public ColumnAutoSizeMode AutoSizeMode { get; set; }
        public FilterOperatorDefaultValue FilterOperatorDefaultValue { get; set; }
        public InvalidValueBehavior InvalidValueBehavior { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public bool AutoEdit { get; set; }
        public bool LockedWidth { get; set; }
        public bool ProportionalResize { get; set; }
        public int MaxWidth { get; set; }
        public int MinWidth { get; set; }
        public int MaxLength { get; set; }
        public string Format { get; set; }
        public string MaskInput { get; set; }
        public string ColumnChooserCaption { get; set; }
        public object DefaultCellValue { get; set; }
        internal void Changed() => Band?.Grid?.ColumnChanged(this);
    }

    public interface ICustomSummaryCalculator
    {
        void BeginCustomSummary(SummarySettings summarySettings, RowsCollection rows);
        void AggregateCustomSummary(SummarySettings summarySettings, UltraGridRow row);
        object EndCustomSummary(SummarySettings summarySettings, RowsCollection rows);
    }

    public class SummarySettings
    {
        readonly string sourceKey;
        UltraGridColumn source;
        internal UltraGridBand Band;
        /// <summary>
        /// Only the key, type, formula, source column key and position are kept. The band,
        /// position-column and visible arguments are ignored, so SummaryPositionColumn stays null,
        /// unlike in the library, which uses all of them.
        /// </summary>
        public SummarySettings(string key, SummaryType type, string formula, string sourceColumnKey, int sourceColumnIndex, bool sourceColumnInBand, string bandKey, int bandIndex, SummaryPosition position, string positionColumnKey, int positionColumnIndex, bool visible)
        { Key = key; SummaryType = type; Formula = formula; sourceKey = sourceColumnKey; SummaryPosition = position; }
        internal SummarySettings(string key, SummaryType type, ICustomSummaryCalculator calculator, UltraGridColumn sourceColumn, SummaryPosition position, UltraGridColumn positionColumn)
        { Key = key; SummaryType = type; CustomSummaryCalculator = calculator; source = sourceColumn; SummaryPosition = position; SummaryPositionColumn = positionColumn; }
        public string Key { get; set; }
        public SummaryType SummaryType { get; set; }
        public string Formula { get; set; }
        public ICustomSummaryCalculator CustomSummaryCalculator { get; set; }
        public SummaryPosition SummaryPosition { get; set; }
        public UltraGridColumn SummaryPositionColumn { get; set; }
        public UltraGridColumn SourceColumn => source ?? (sourceKey != null && Band != null && Band.Columns.Exists(sourceKey) ? Band.Columns[sourceKey] : null);
        public string DisplayFormat { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();
        public Appearance GroupBySummaryValueAppearance { get; set; }
        public SummaryDisplayAreas SummaryDisplayArea { get; set; } = SummaryDisplayAreas.Default;
        // A summary set to show only in group-by rows or none is left out of the grid's footer.
        internal bool InFooter => SummaryDisplayArea == SummaryDisplayAreas.Default || (SummaryDisplayArea & (SummaryDisplayAreas.Top | SummaryDisplayAreas.Bottom | SummaryDisplayAreas.TopFixed | SummaryDisplayAreas.BottomFixed)) != 0;

        // The summary over the rows that are not filtered out.
        internal object Compute(RowsCollection rows)
        {
            if (SummaryType == SummaryType.Custom)
            {
                if (CustomSummaryCalculator == null) return null;
                CustomSummaryCalculator.BeginCustomSummary(this, rows);
                foreach (UltraGridRow r in rows) if (!r.IsFilteredOut) CustomSummaryCalculator.AggregateCustomSummary(this, r);
                return CustomSummaryCalculator.EndCustomSummary(this, rows);
            }
            int n = 0; decimal sum = 0; decimal? min = null, max = null;
            foreach (UltraGridRow r in rows)
            {
                if (r.IsFilteredOut) continue;
                if (SummaryType == SummaryType.Count) { n++; continue; }
                var v = SourceColumn == null ? null : r.GetCellValue(SourceColumn);
                if (v == null || v is DBNull) continue;
                decimal d;
                try { d = Convert.ToDecimal(v); } catch { continue; }
                n++; sum += d; min = min == null || d < min ? d : min; max = max == null || d > max ? d : max;
            }
            switch (SummaryType)
            {
                case SummaryType.Count: return n;
                case SummaryType.Sum: return sum;
                case SummaryType.Average: return n == 0 ? (object)null : sum / n;
                case SummaryType.Minimum: return min;
                case SummaryType.Maximum: return max;
                default: return null;
            }
        }
    }

    public class SummarySettingsCollection : List<SummarySettings>
    {
        readonly UltraGridBand band;
        internal SummarySettingsCollection(UltraGridBand band) { this.band = band; }
        public SummarySettings this[string key] => Find(s => s.Key == key);
        public SummarySettings Add(string key, SummaryType type, ICustomSummaryCalculator calculator, UltraGridColumn sourceColumn, SummaryPosition position, UltraGridColumn positionColumn)
        {
            var s = new SummarySettings(key, type, calculator, sourceColumn, position, positionColumn) { Band = band };
            base.Add(s);
            return s;
        }
        public SummarySettings Add(SummaryType type, UltraGridColumn column) => Add(null, type, null, column, SummaryPosition.UseSummaryPositionColumn, column);
        public void AddRange(SummarySettings[] items) { foreach (var s in items) { s.Band = band; base.Add(s); } }
    }

    public class SummaryValue
    {
        internal SummaryValue(SummarySettings s, object value) { SummarySettings = s; Value = value; }
        public SummarySettings SummarySettings { get; }
        public object Value { get; }
        public string SummaryText => string.Format(SummarySettings.DisplayFormat ?? SummarySettings.SummaryType + " = {0}", Value);
    }

    public class SummaryValuesCollection : List<SummaryValue>
    {
        public SummaryValue this[string key] => Find(v => v.SummarySettings.Key == key);
    }

    public class FilterCondition
    {
        public FilterCondition(FilterComparisionOperator op, object compareValue) { ComparisionOperator = op; CompareValue = compareValue; }
        public FilterComparisionOperator ComparisionOperator { get; }
        public object CompareValue { get; }

        internal bool Passes(object v)
        {
            var c = CompareValue;
            if (ComparisionOperator >= FilterComparisionOperator.StartsWith)
            {
                string s = v?.ToString() ?? "", t = c?.ToString() ?? "";
                return ComparisionOperator == FilterComparisionOperator.StartsWith ? s.StartsWith(t, StringComparison.CurrentCultureIgnoreCase)
                    : ComparisionOperator == FilterComparisionOperator.EndsWith ? s.EndsWith(t, StringComparison.CurrentCultureIgnoreCase)
                    : s.IndexOf(t, StringComparison.CurrentCultureIgnoreCase) >= 0;
            }
            int r = UltraGrid.CompareValues(v, c);
            switch (ComparisionOperator)
            {
                case FilterComparisionOperator.Equals: return r == 0;
                case FilterComparisionOperator.NotEquals: return r != 0;
                case FilterComparisionOperator.LessThan: return r < 0;
                case FilterComparisionOperator.LessThanOrEqualTo: return r <= 0;
                case FilterComparisionOperator.GreaterThan: return r > 0;
                default: return r >= 0;
            }
        }
    }

    public class FilterConditionsCollection : List<FilterCondition>
    {
        internal ColumnFilter Owner;
        public new FilterCondition Add(FilterCondition c) { base.Add(c); Owner.Changed(); return c; }
        public FilterCondition Add(FilterComparisionOperator op, object compareValue) => Add(new FilterCondition(op, compareValue));
        public new void Clear() { base.Clear(); Owner.Changed(); }
    }

    public class ColumnFilter
    {
        FilterLogicalOperator op;
        internal ColumnFiltersCollection Owner;
        public ColumnFilter(UltraGridColumn column) { Column = column; FilterConditions = new FilterConditionsCollection { Owner = this }; }
        public UltraGridColumn Column { get; }
        public FilterConditionsCollection FilterConditions { get; }
        public FilterLogicalOperator LogicalOperator { get => op; set { op = value; Changed(); } }
        public void ClearFilterConditions() => FilterConditions.Clear();
        internal void Changed() => Owner?.Band.Grid?.FilterRows();

        internal bool Passes(UltraGridRow row)
        {
            if (FilterConditions.Count == 0) return true;
            var v = row.GetCellValue(Column);
            foreach (var c in FilterConditions)
                if (c.Passes(v) == (op == FilterLogicalOperator.Or)) return op == FilterLogicalOperator.Or;
            return op == FilterLogicalOperator.And;
        }
    }

    public class ColumnFiltersCollection : IEnumerable
    {
        readonly Dictionary<UltraGridColumn, ColumnFilter> map = new Dictionary<UltraGridColumn, ColumnFilter>();
        internal readonly UltraGridBand Band;
        internal ColumnFiltersCollection(UltraGridBand band) { Band = band; }
        public ColumnFilter this[UltraGridColumn column]
        {
            get
            {
                if (!map.TryGetValue(column, out var f)) map[column] = f = new ColumnFilter(column) { Owner = this };
                return f;
            }
        }
        public ColumnFilter this[string key] => this[Band.Columns[key]];
        public void ClearAllFilters() { foreach (var f in map.Values) ((List<FilterCondition>)f.FilterConditions).Clear(); Band.Grid?.FilterRows(); }
        internal void Set(ColumnFilter f) { f.Owner = this; map[f.Column] = f; f.Changed(); }
        internal bool Passes(UltraGridRow row) { foreach (var f in map.Values) if (!f.Passes(row)) return false; return true; }
        public IEnumerator GetEnumerator() => map.Values.GetEnumerator();
    }

    public class SortedColumnsCollection : IEnumerable
    {
        readonly UltraGridBand band;
        internal readonly List<UltraGridColumn> List = new List<UltraGridColumn>();
        internal SortedColumnsCollection(UltraGridBand band) { this.band = band; }
        public int Count => List.Count;
        public UltraGridColumn this[int i] => List[i];
        public void Add(UltraGridColumn column, bool descending) => column.SortIndicator = descending ? SortIndicator.Descending : SortIndicator.Ascending;
        public void Add(UltraGridColumn column, bool descending, bool groupBy) { column.IsGroupByColumn = groupBy; Add(column, descending); }
        public void Clear() { var l = List.ToArray(); List.Clear(); foreach (var c in l) { c.IsGroupByColumn = false; c.SortIndicator = SortIndicator.None; } }
        public IEnumerator GetEnumerator() => List.GetEnumerator();
    }
}
