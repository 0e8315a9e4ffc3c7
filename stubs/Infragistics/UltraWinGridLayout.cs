// Stand-in for the Infragistics WinForms library: Infragistics.Win.UltraWinGrid layout objects
// (layout, override, bands, columns, groups, filters, summaries), read by the UltraGrid stand-in.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>
    /// Holds the grid's layout settings as plain objects. The layout owns one bands collection,
    /// whose first band is made on demand and holds the columns, column filters, sort list, groups
    /// and summaries. Display setters call Changed, which goes from column to band to layout and
    /// then to the grid's LayoutChanged, while filter and sort changes go to the grid's
    /// FilterOrSortChanged instead. Columns are matched to a bound table's columns by key so they
    /// keep their settings, and filters and summaries are evaluated here against the grid's rows.
    /// </summary>
    public class UltraGridLayout
    {
        internal UltraGrid grid;
        readonly BandsCollection bands;
        readonly UltraGridOverride ovr = new UltraGridOverride();
        readonly GroupByBox groupByBox = new GroupByBox();
        readonly AddNewBox addNewBox = new AddNewBox();
        AutoFitStyle autoFit;
        TabNavigation tabNavigation;
        DefaultableBoolean captionVisible;

        internal UltraGridLayout(UltraGrid grid)
        {
            this.grid = grid;
            bands = new BandsCollection(this);
            ovr.layout = this;
        }
        public UltraGrid Grid { get { return grid; } }
        public BandsCollection Bands { get { return bands; } }
        public BandsCollection BandsSerializer { get { return bands; } }
        public UltraGridOverride Override { get { return ovr; } }
        public GroupByBox GroupByBox { get { return groupByBox; } }
        public AddNewBox AddNewBox { get { return addNewBox; } }
        public Appearance Appearance { get; set; }
        public Appearance CaptionAppearance { get; set; }
        public AutoFitStyle AutoFitStyle { get { return autoFit; } set { autoFit = value; Changed(); } }
        public TabNavigation TabNavigation { get { return tabNavigation; } set { tabNavigation = value; Changed(); } }
        public DefaultableBoolean CaptionVisible { get { return captionVisible; } set { captionVisible = value; Changed(); } }
        public UIElementBorderStyle BorderStyle { get; set; }
        public int InterBandSpacing { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public Color RowConnectorColor { get; set; }
        public RowConnectorStyle RowConnectorStyle { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
        public RowsCollection Rows { get { return grid.Rows; } }
        public UltraGridRow ActiveRow { get { return grid.ActiveRow; } set { grid.ActiveRow = value; } }
        internal void Changed() { if (grid != null) grid.LayoutChanged(); }
    }

    public class UltraGridOverride
    {
        internal UltraGridLayout layout;
        AllowAddNew allowAddNew; DefaultableBoolean allowUpdate, allowDelete, rowSelectors, allowRowFiltering;
        CellClickAction cellClickAction; HeaderClickAction headerClickAction; SelectType selectTypeRow;
        void Changed() { if (layout != null) layout.Changed(); }
        public AllowAddNew AllowAddNew { get { return allowAddNew; } set { allowAddNew = value; Changed(); } }
        public DefaultableBoolean AllowUpdate { get { return allowUpdate; } set { allowUpdate = value; Changed(); } }
        public DefaultableBoolean AllowDelete { get { return allowDelete; } set { allowDelete = value; Changed(); } }
        public DefaultableBoolean RowSelectors { get { return rowSelectors; } set { rowSelectors = value; Changed(); } }
        public DefaultableBoolean AllowRowFiltering { get { return allowRowFiltering; } set { allowRowFiltering = value; Changed(); } }
        public CellClickAction CellClickAction { get { return cellClickAction; } set { cellClickAction = value; Changed(); } }
        public HeaderClickAction HeaderClickAction { get { return headerClickAction; } set { headerClickAction = value; Changed(); } }
        public SelectType SelectTypeRow { get { return selectTypeRow; } set { selectTypeRow = value; Changed(); } }
        public SelectType SelectTypeCell { get; set; }
        public SelectType SelectTypeCol { get; set; }
        public SelectType SelectTypeGroupByRow { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public AllowColMoving AllowColMoving { get; set; }
        public AllowColSwapping AllowColSwapping { get; set; }
        public AllowColSizing AllowColSizing { get; set; }
        public ColumnAutoSizeMode ColumnAutoSizeMode { get; set; }
        public FilterUIType FilterUIType { get; set; }
        public RowSizing RowSizing { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public GroupBySummaryDisplayStyle GroupBySummaryDisplayStyle { get; set; }
        public int RowSelectorWidth { get; set; }
        public int RowSpacingBefore { get; set; }
        public int RowSpacingAfter { get; set; }
        public int GroupByRowSpacingBefore { get; set; }
        public int GroupByRowSpacingAfter { get; set; }
        public int CellPadding { get; set; }
        public Appearance ActiveCellAppearance { get; set; }
        public Appearance ActiveRowAppearance { get; set; }
        public Appearance CardAreaAppearance { get; set; }
        public Appearance CellAppearance { get; set; }
        public Appearance GroupByRowAppearance { get; set; }
        public Appearance HeaderAppearance { get; set; }
        public Appearance RowAlternateAppearance { get; set; }
        public Appearance RowAppearance { get; set; }
        public Appearance RowSelectorAppearance { get; set; }
        public Appearance SelectedRowAppearance { get; set; }
        public Appearance TemplateAddRowAppearance { get; set; }
        public Appearance SelectedCellAppearance { get; set; }
        public Appearance MergedCellAppearance { get; set; }
        public SummaryDisplayAreas SummaryDisplayArea { get; set; }
        public FixedRowSortOrder FixedRowSortOrder { get; set; }
        public RowSelectorNumberStyle RowSelectorNumberStyle { get; set; }
    }

    public class GroupByBox
    {
        public Appearance Appearance { get; set; }
        public Appearance PromptAppearance { get; set; }
        public Appearance BandLabelAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public Color ButtonConnectorColor { get; set; }
        public bool Hidden { get; set; }
        public string Prompt { get; set; }
    }

    public class AddNewBox
    {
        public Appearance Appearance { get; set; }
        public bool Hidden { get; set; }
    }

    public class BandsCollection : IEnumerable
    {
        readonly UltraGridLayout layout;
        readonly List<UltraGridBand> list = new List<UltraGridBand>();
        internal BandsCollection(UltraGridLayout layout) { this.layout = layout; }
        public int Count { get { return Band0.Columns == null ? 0 : list.Count; } }
        public UltraGridBand this[int index] { get { return index == 0 ? Band0 : list[index]; } }
        public UltraGridBand this[string key]
        {
            get
            {
                foreach (var b in list) if (string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase)) return b;
                // An unknown key gives band 0 in this stub, unlike Infragistics, which throws for
                // a key that is not in the collection.
                return Band0;
            }
        }
        /// <summary>The first band, made on demand (the grid shows one band).</summary>
        internal UltraGridBand Band0
        {
            get
            {
                if (list.Count == 0) Add(new UltraGridBand("Band 0", -1));
                return list[0];
            }
        }
        /// <summary>The designer's band layout: kept as band 0, its columns keep their settings when data binds.</summary>
        public void Add(UltraGridBand band)
        {
            band.layout = layout;
            if (band.ParentIndex < 0 && list.Count > 0) list[0] = band; else list.Add(band);
            layout.Changed();
        }
        public IEnumerator GetEnumerator() { var b = Band0; return list.GetEnumerator(); }
    }

    public class UltraGridBand
    {
        internal UltraGridLayout layout;
        readonly ColumnsCollection columns;
        readonly ColumnFiltersCollection filters;
        readonly GroupsCollection groups;
        readonly SummarySettingsCollection summaries;
        readonly SortedColumnsCollection sorted;
        bool hidden, colHeadersVisible = true;

        public UltraGridBand(string key, int parentIndex)
        {
            Key = key; ParentIndex = parentIndex;
            columns = new ColumnsCollection(this);
            filters = new ColumnFiltersCollection(this);
            groups = new GroupsCollection(this);
            summaries = new SummarySettingsCollection(this);
            sorted = new SortedColumnsCollection(this);
            Override = new UltraGridOverride();
            Header = new HeaderBase();
        }
        public string Key { get; set; }
        public int ParentIndex { get; private set; }
        /// <summary>
        /// Every band reports index 0 in this stub, unlike Infragistics, where Index is the band's
        /// position in the layout's bands.
        /// </summary>
        public int Index { get { return 0; } }
        public object Tag { get; set; }
        public UltraGridLayout Layout { get { return layout; } }
        public ColumnsCollection Columns { get { return columns; } }
        public ColumnFiltersCollection ColumnFilters { get { return filters; } }
        public GroupsCollection Groups { get { return groups; } }
        public SummarySettingsCollection Summaries { get { return summaries; } }
        public SortedColumnsCollection SortedColumns { get { return sorted; } }
        public UltraGridOverride Override { get; private set; }
        public HeaderBase Header { get; private set; }
        public bool Hidden { get { return hidden; } set { hidden = value; Changed(); } }
        public bool ColHeadersVisible { get { return colHeadersVisible; } set { colHeadersVisible = value; Changed(); } }
        public int MinRows { get; set; }
        public int MaxRows { get; set; }

        internal UltraGrid Grid { get { return layout == null ? null : layout.grid; } }
        internal void Changed() { if (layout != null) layout.Changed(); }
        internal void RowsChanged() { if (Grid != null) Grid.FilterOrSortChanged(); }

        /// <summary>Adds a row to the bound data and makes it the active row.</summary>
        public UltraGridRow AddNew()
        {
            if (Grid == null) throw new InvalidOperationException("The band is not in a grid.");
            return Grid.AddNewRow();
        }

        /// <summary>Drops the band's unbound columns, groups, sorting, filters and summaries and gives its columns their default settings.</summary>
        public void Reset()
        {
            columns.ResetAll();
            groups.Clear(); summaries.Clear(); sorted.Clear(); filters.ClearAllFilters();
            Changed();
            if (Grid != null) Grid.ResetUnboundValues();
        }
    }

    public class HeaderBase
    {
        internal UltraGridColumn column;
        string caption;
        int visiblePosition = -1;
        bool fixedHeader;
        Appearance appearance;
        public string Caption
        {
            get { return caption ?? (column == null ? "" : column.Key); }
            set { caption = value; if (column != null) column.Changed(); }
        }
        public int VisiblePosition
        {
            get { return visiblePosition < 0 && column != null ? column.Index : visiblePosition; }
            set { visiblePosition = value; if (column != null) column.Changed(); }
        }
        public bool Fixed { get { return fixedHeader; } set { fixedHeader = value; if (column != null) column.Changed(); } }
        public Appearance Appearance
        {
            get { if (appearance == null) appearance = new Appearance(); return appearance; }
            set { appearance = value; if (column != null) column.Changed(); }
        }
        public string ToolTipText { get; set; }
        internal bool HasAppearance { get { return appearance != null; } }
        internal void Reset() { caption = null; visiblePosition = -1; fixedHeader = false; appearance = null; }
    }
    public class ColumnHeader : HeaderBase { }

    public class ColumnsCollection : IEnumerable
    {
        readonly UltraGridBand band;
        readonly List<UltraGridColumn> list = new List<UltraGridColumn>();
        internal ColumnsCollection(UltraGridBand band) { this.band = band; }
        public UltraGridBand Band { get { return band; } }
        public int Count { get { return list.Count; } }
        public UltraGridColumn this[int index] { get { return list[index]; } }
        public UltraGridColumn this[string key]
        {
            get
            {
                var c = Find(key);
                if (c == null) throw new ArgumentException("Key not found: " + key, "key");
                return c;
            }
        }
        public UltraGridColumn this[UltraGridColumn column] { get { return column; } }
        public bool Exists(string key) { return Find(key) != null; }
        public int IndexOf(string key) { var c = Find(key); return c == null ? -1 : list.IndexOf(c); }
        public int IndexOf(UltraGridColumn column) { return list.IndexOf(column); }
        internal UltraGridColumn Find(string key)
        {
            foreach (var c in list) if (string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase)) return c;
            return null;
        }
        /// <summary>Adds an unbound column (an existing key gives back that column).</summary>
        public UltraGridColumn Add(object key) { return Add(key, null); }
        public UltraGridColumn Add(object key, object caption)
        {
            string k = Convert.ToString(key, CultureInfo.InvariantCulture);
            var c = Find(k);
            // A key already in the collection gives back that column in this stub, unlike
            // Infragistics, which throws for a duplicate key.
            if (c == null) { c = new UltraGridColumn(k); c.unbound = true; Attach(c); }
            if (caption != null) c.Header.Caption = Convert.ToString(caption, CultureInfo.InvariantCulture);
            band.Changed();
            return c;
        }
        /// <summary>The designer's columns for the band.</summary>
        public void AddRange(object[] columns)
        {
            foreach (UltraGridColumn c in columns) if (Find(c.Key) == null) Attach(c);
            foreach (UltraGridColumn c in columns)
                if (c.designerSortIndicator == SortIndicator.Ascending || c.designerSortIndicator == SortIndicator.Descending) c.SortIndicator = c.designerSortIndicator;
            band.Changed();
        }
        public void Remove(UltraGridColumn column) { list.Remove(column); Reindex(); band.Changed(); }
        public void Remove(string key) { var c = Find(key); if (c != null) Remove(c); }
        public void RemoveAt(int index) { Remove(list[index]); }
        public void ClearUnbound() { list.RemoveAll(c => c.unbound); Reindex(); band.Changed(); }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }

        void Attach(UltraGridColumn c) { c.band = band; list.Add(c); Reindex(); }
        void Reindex() { for (int i = 0; i < list.Count; i++) list[i].index = i; }
        internal List<UltraGridColumn> List { get { return list; } }

        /// <summary>Matches the columns to a bound table: its columns first (in its order, keeping settings by key), then the unbound ones.</summary>
        internal void Bind(System.Data.DataColumnCollection dataColumns)
        {
            var old = new List<UltraGridColumn>(list);
            list.Clear();
            if (dataColumns != null)
                foreach (System.Data.DataColumn dc in dataColumns)
                {
                    UltraGridColumn c = old.Find(x => string.Equals(x.Key, dc.ColumnName, StringComparison.OrdinalIgnoreCase));
                    if (c == null) c = new UltraGridColumn(dc.ColumnName);
                    else old.Remove(c);
                    c.unbound = false; c.dataColumn = dc; c.band = band;
                    list.Add(c);
                }
            foreach (var c in old)
                if (c.unbound || c.designerUnbound) { c.unbound = true; c.dataColumn = null; list.Add(c); }
            Reindex();
            foreach (var c in band.SortedColumns.Cast<UltraGridColumn>().Where(x => !list.Contains(x)).ToList()) band.SortedColumns.Remove(c);
        }
        internal void ResetAll()
        {
            list.RemoveAll(c => c.unbound);
            foreach (var c in list) c.ResetSettings();
            Reindex();
        }
    }

    public class UltraGridColumn
    {
        internal UltraGridBand band;
        internal int index;
        internal bool unbound, designerUnbound;
        internal System.Data.DataColumn dataColumn;
        readonly ColumnHeader header = new ColumnHeader();
        bool hidden; int width, minWidth, maxLength;
        internal Type dataType;
        ColumnStyle style;
        Activation activation;
        object valueList;
        string format;
        UltraGridGroup group;
        SortIndicator sortIndicator;
        Appearance cellAppearance;

        public UltraGridColumn(string key) { Key = key; header.column = this; }
        /// <summary>An unbound column of the designer's band layout.</summary>
        public UltraGridColumn(string key, int visiblePosition) : this(key) { designerUnbound = true; unbound = true; }
        /// <summary>A designer column with its sorting (a negative position marks a bound column).</summary>
        public UltraGridColumn(string key, int visiblePosition, object valueList, int sortedIndex, SortIndicator sortIndicator, bool hidden) : this(key)
        {
            designerUnbound = unbound = visiblePosition >= 0;
            this.valueList = valueList; designerSortIndicator = sortIndicator; this.hidden = hidden;
        }
        internal SortIndicator designerSortIndicator;

        public string Key { get; set; }
        public int Index { get { return index; } }
        public UltraGridBand Band { get { return band; } }
        public bool IsBound { get { return dataColumn != null; } }
        public ColumnHeader Header { get { return header; } }
        public object Tag { get; set; }
        public bool Hidden { get { return hidden; } set { hidden = value; Changed(); } }
        public int Width { get { return width > 0 ? width : 100; } set { width = value; Changed(); } }
        public int MinWidth { get { return minWidth; } set { minWidth = value; Changed(); } }
        public int MaxWidth { get; set; }
        public int MaxLength { get { return maxLength; } set { maxLength = value; Changed(); } }
        public Type DataType
        {
            get { return dataType ?? (dataColumn != null ? dataColumn.DataType : typeof(string)); }
            set { dataType = value; Changed(); }
        }
        public ColumnStyle Style { get { return style; } set { style = value; Changed(); } }
        public Activation CellActivation { get { return activation; } set { activation = value; Changed(); } }
        public object ValueList { get { return valueList; } set { valueList = value; Changed(); } }
        public string Format { get { return format; } set { format = value; Changed(); } }
        public string MaskInput { get; set; }
        public Infragistics.Win.UltraWinMaskedEdit.MaskMode MaskDataMode { get; set; }
        public Infragistics.Win.UltraWinMaskedEdit.MaskMode MaskClipMode { get; set; }
        public Infragistics.Win.UltraWinMaskedEdit.MaskMode MaskDisplayMode { get; set; }
        public string NullText { get; set; }
        public object DefaultCellValue { get; set; }
        public bool Nullable { get; set; }
        public MergedCellStyle MergedCellStyle { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public CellDisplayStyle CellDisplayStyle { get; set; }
        public DefaultableBoolean CellMultiLine { get; set; }
        public ColumnAutoSizeMode AutoSizeMode { get; set; }
        public Appearance CellAppearance
        {
            get { if (cellAppearance == null) cellAppearance = new Appearance(); return cellAppearance; }
            set { cellAppearance = value; Changed(); }
        }
        internal Appearance CellAppearanceOrNull { get { return cellAppearance; } }
        public UltraGridGroup Group { get { return group; } set { group = value; } }
        public SortIndicator SortIndicator
        {
            get { return sortIndicator; }
            set
            {
                if (sortIndicator == value) return;
                sortIndicator = value;
                if (band != null)
                {
                    if (value == SortIndicator.Ascending || value == SortIndicator.Descending) band.SortedColumns.Put(this);
                    else band.SortedColumns.Drop(this);
                }
            }
        }
        internal void SetSortIndicator(SortIndicator s) { sortIndicator = s; }
        public void PerformAutoResize() { if (band != null && band.Grid != null) band.Grid.AutoResizeColumn(this); }
        public override string ToString() { return Key; }

        internal void Changed() { if (band != null) band.Changed(); }
        internal void ResetSettings()
        {
            hidden = false; width = 0; minWidth = 0; maxLength = 0; dataType = null; style = ColumnStyle.Default;
            activation = Activation.AllowEdit; valueList = null; format = null; group = null; sortIndicator = SortIndicator.None;
            cellAppearance = null; MaskInput = null; header.Reset();
        }
        internal Infragistics.Win.ValueList ValueListObject { get { return valueList as Infragistics.Win.ValueList; } }
    }

    public class GroupsCollection : IEnumerable
    {
        readonly UltraGridBand band;
        readonly List<UltraGridGroup> list = new List<UltraGridGroup>();
        internal GroupsCollection(UltraGridBand band) { this.band = band; }
        public int Count { get { return list.Count; } }
        public UltraGridGroup this[int index] { get { return list[index]; } }
        public UltraGridGroup this[string key] { get { return list.Find(g => string.Equals(g.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public UltraGridGroup Add(string key) { return Add(key, key); }
        public UltraGridGroup Add(string key, string caption)
        {
            var g = new UltraGridGroup(key); g.Header.Caption = caption; list.Add(g); return g;
        }
        public bool Exists(string key) { return this[key] != null; }
        public void Clear() { list.Clear(); }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    /// <summary>A caption over several columns (kept as a setting; the grid shows the columns' own headers).</summary>
    public class UltraGridGroup
    {
        public UltraGridGroup(string key) { Key = key; Header = new HeaderBase(); }
        public string Key { get; set; }
        public HeaderBase Header { get; private set; }
        public int Width { get; set; }
        public bool Hidden { get; set; }
    }

    public class ColumnFiltersCollection : IEnumerable
    {
        readonly UltraGridBand band;
        readonly Dictionary<UltraGridColumn, ColumnFilter> filters = new Dictionary<UltraGridColumn, ColumnFilter>();
        internal ColumnFiltersCollection(UltraGridBand band) { this.band = band; }
        public ColumnFilter this[int index] { get { return Get(band.Columns[index]); } }
        public ColumnFilter this[string key] { get { return Get(band.Columns[key]); } }
        public ColumnFilter this[UltraGridColumn column] { get { return Get(column); } }
        public int Count { get { return filters.Count; } }
        ColumnFilter Get(UltraGridColumn c)
        {
            ColumnFilter f;
            if (!filters.TryGetValue(c, out f)) { f = new ColumnFilter(band, c); filters[c] = f; }
            return f;
        }
        public void ClearAllFilters()
        {
            bool any = false;
            foreach (var f in filters.Values) if (f.FilterConditions.Count > 0) { f.FilterConditions.ClearSilently(); any = true; }
            if (any) band.RowsChanged();
        }
        public IEnumerator GetEnumerator() { return filters.Values.GetEnumerator(); }
        /// <summary>True when the row passes every column's conditions.</summary>
        internal bool Passes(UltraGridRow row)
        {
            foreach (var f in filters.Values)
                if (f.FilterConditions.Count > 0 && !f.Passes(row)) return false;
            return true;
        }
        internal bool Active
        {
            get { foreach (var f in filters.Values) if (f.FilterConditions.Count > 0) return true; return false; }
        }
    }

    public class ColumnFilter
    {
        readonly UltraGridBand band;
        internal ColumnFilter(UltraGridBand band, UltraGridColumn column)
        {
            this.band = band; Column = column; FilterConditions = new FilterConditionsCollection(this);
        }
        public UltraGridColumn Column { get; private set; }
        public FilterConditionsCollection FilterConditions { get; private set; }
        public FilterLogicalOperator LogicalOperator { get; set; }
        public void ClearFilterConditions() { FilterConditions.Clear(); }
        internal void Changed() { band.RowsChanged(); }
        internal bool Passes(UltraGridRow row)
        {
            var cell = row.Cells[Column];
            bool or = LogicalOperator == FilterLogicalOperator.Or;
            foreach (FilterCondition c in FilterConditions)
            {
                bool m = c.Matches(cell);
                if (or && m) return true;
                if (!or && !m) return false;
            }
            return !or;
        }
    }

    public class FilterConditionsCollection : IEnumerable
    {
        readonly ColumnFilter filter;
        readonly List<FilterCondition> list = new List<FilterCondition>();
        internal FilterConditionsCollection(ColumnFilter filter) { this.filter = filter; }
        public int Count { get { return list.Count; } }
        public FilterCondition this[int index] { get { return list[index]; } }
        public FilterCondition Add(FilterComparisionOperator op, object compareValue)
        {
            var c = new FilterCondition(op, compareValue); list.Add(c); filter.Changed(); return c;
        }
        public void Clear() { list.Clear(); filter.Changed(); }
        internal void ClearSilently() { list.Clear(); }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    public class FilterCondition
    {
        public FilterCondition(FilterComparisionOperator op, object compareValue) { ComparisionOperator = op; CompareValue = compareValue; }
        public FilterComparisionOperator ComparisionOperator { get; set; }
        public object CompareValue { get; set; }

        internal bool Matches(UltraGridCell cell)
        {
            string text = cell.Text ?? "";
            string cmp = CompareValue == null || CompareValue is DBNull ? "" : Convert.ToString(CompareValue);
            switch (ComparisionOperator)
            {
                case FilterComparisionOperator.Like: return Like(text, cmp);
                case FilterComparisionOperator.NotLike: return !Like(text, cmp);
                case FilterComparisionOperator.Match: return Regex.IsMatch(text, cmp, RegexOptions.IgnoreCase);
                case FilterComparisionOperator.DoesNotMatch: return !Regex.IsMatch(text, cmp, RegexOptions.IgnoreCase);
                case FilterComparisionOperator.Contains: return text.IndexOf(cmp, StringComparison.OrdinalIgnoreCase) >= 0;
                case FilterComparisionOperator.DoesNotContain: return text.IndexOf(cmp, StringComparison.OrdinalIgnoreCase) < 0;
                case FilterComparisionOperator.StartsWith: return text.StartsWith(cmp, StringComparison.OrdinalIgnoreCase);
                case FilterComparisionOperator.DoesNotStartWith: return !text.StartsWith(cmp, StringComparison.OrdinalIgnoreCase);
                case FilterComparisionOperator.EndsWith: return text.EndsWith(cmp, StringComparison.OrdinalIgnoreCase);
                case FilterComparisionOperator.DoesNotEndWith: return !text.EndsWith(cmp, StringComparison.OrdinalIgnoreCase);
            }
            int r = Compare(cell.Value, CompareValue);
            switch (ComparisionOperator)
            {
                case FilterComparisionOperator.Equals: return r == 0;
                case FilterComparisionOperator.NotEquals: return r != 0;
                case FilterComparisionOperator.LessThan: return r < 0;
                case FilterComparisionOperator.LessThanOrEqualTo: return r <= 0;
                case FilterComparisionOperator.GreaterThan: return r > 0;
                case FilterComparisionOperator.GreaterThanOrEqualTo: return r >= 0;
            }
            return true;
        }

        /// <summary>Wildcard match: * any text, ? one character, # one digit; case does not matter.</summary>
        static bool Like(string text, string pattern)
        {
            var sb = new System.Text.StringBuilder("^");
            foreach (char ch in pattern)
                sb.Append(ch == '*' ? ".*" : ch == '?' ? "." : ch == '#' ? "[0-9]" : Regex.Escape(ch.ToString()));
            sb.Append("$");
            return Regex.IsMatch(text, sb.ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline);
        }

        internal static int Compare(object a, object b)
        {
            bool an = a == null || a is DBNull, bn = b == null || b is DBNull;
            if (an || bn) return an == bn ? 0 : (an ? -1 : 1);
            try
            {
                if (a is IComparable && a.GetType() != b.GetType())
                    b = Convert.ChangeType(b, a.GetType(), CultureInfo.CurrentCulture);
                if (a is IComparable) return ((IComparable)a).CompareTo(b);
            }
            catch (Exception) { }
            return string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCultureIgnoreCase);
        }
    }

    public class SortedColumnsCollection : IEnumerable
    {
        readonly UltraGridBand band;
        readonly List<UltraGridColumn> list = new List<UltraGridColumn>();
        internal SortedColumnsCollection(UltraGridBand band) { this.band = band; }
        public int Count { get { return list.Count; } }
        public UltraGridColumn this[int index] { get { return list[index]; } }
        public UltraGridColumn Add(string key, bool descending) { return Add(band.Columns[key], descending, false); }
        public UltraGridColumn Add(string key, bool descending, bool groupBy) { return Add(band.Columns[key], descending, groupBy); }
        public UltraGridColumn Add(UltraGridColumn column, bool descending) { return Add(column, descending, false); }
        public UltraGridColumn Add(UltraGridColumn column, bool descending, bool groupBy)
        {
            // The groupBy argument is ignored in this stub, whereas in Infragistics true also
            // groups the band's rows by this column into group-by rows.
            column.SetSortIndicator(descending ? SortIndicator.Descending : SortIndicator.Ascending);
            Put(column);
            return column;
        }
        public void Clear()
        {
            foreach (var c in list) c.SetSortIndicator(SortIndicator.None);
            list.Clear(); band.RowsChanged();
        }
        public void Remove(UltraGridColumn column) { column.SetSortIndicator(SortIndicator.None); Drop(column); }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
        internal void Put(UltraGridColumn c) { if (!list.Contains(c)) list.Add(c); band.RowsChanged(); }
        internal void Drop(UltraGridColumn c) { if (list.Remove(c)) band.RowsChanged(); }
        internal void SetOnly(UltraGridColumn c, SortIndicator s)
        {
            foreach (var x in list) if (x != c) x.SetSortIndicator(SortIndicator.None);
            list.Clear(); c.SetSortIndicator(s); Put(c);
        }
    }

    public class SummarySettingsCollection : IEnumerable
    {
        readonly UltraGridBand band;
        readonly List<SummarySettings> list = new List<SummarySettings>();
        internal SummarySettingsCollection(UltraGridBand band) { this.band = band; }
        public int Count { get { return list.Count; } }
        public SummarySettings this[int index] { get { return list[index]; } }
        public SummarySettings Add(string key, SummaryType type, UltraGridColumn sourceColumn, SummaryPosition position)
        {
            var s = new SummarySettings(band, key, type, sourceColumn, position); list.Add(s); band.Changed(); return s;
        }
        public SummarySettings Add(SummaryType type, UltraGridColumn sourceColumn) { return Add(null, type, sourceColumn, SummaryPosition.UseSummaryPositionColumn); }
        public void Clear() { list.Clear(); band.Changed(); }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    /// <summary>A summary (sum, count, …) of a column over the band's shown rows; the grid shows it below the rows.</summary>
    public class SummarySettings
    {
        readonly UltraGridBand band;
        string displayFormat;
        internal SummarySettings(UltraGridBand band, string key, SummaryType type, UltraGridColumn column, SummaryPosition position)
        { this.band = band; Key = key; SummaryType = type; SourceColumn = column; SummaryPosition = position; }
        public string Key { get; set; }
        public SummaryType SummaryType { get; set; }
        public UltraGridColumn SourceColumn { get; set; }
        public SummaryPosition SummaryPosition { get; set; }
        public string DisplayFormat { get { return displayFormat; } set { displayFormat = value; band.Changed(); } }
        public Appearance Appearance { get; set; }

        internal object Compute(IList<UltraGridRow> rows)
        {
            decimal sum = 0; int n = 0; decimal? min = null, max = null;
            foreach (var r in rows)
            {
                object v = r.Cells[SourceColumn].Value;
                if (v == null || v is DBNull) continue;
                decimal d;
                if (!decimal.TryParse(Convert.ToString(v, CultureInfo.CurrentCulture), NumberStyles.Any, CultureInfo.CurrentCulture, out d)) { n++; continue; }
                sum += d; n++;
                if (min == null || d < min) min = d;
                if (max == null || d > max) max = d;
            }
            switch (SummaryType)
            {
                case SummaryType.Count: return n;
                case SummaryType.Average: return n == 0 ? 0m : sum / n;
                case SummaryType.Minimum: return min ?? 0m;
                case SummaryType.Maximum: return max ?? 0m;
                // Any other summary type, such as Custom, gives the plain sum in this stub,
                // whereas Infragistics computes a Custom summary through the calculator supplied
                // with it.
                default: return sum;
            }
        }
        internal string Text(IList<UltraGridRow> rows)
        {
            object v = Compute(rows);
            return string.Format(CultureInfo.CurrentCulture, string.IsNullOrEmpty(displayFormat) ? SummaryType + " = {0}" : displayFormat, v);
        }
    }

    /// <summary>The filter row cell a FilterCellValueChanged event names.</summary>
    public class UltraGridFilterCell
    {
        internal UltraGridFilterCell(UltraGridColumn column) { Column = column; }
        public UltraGridColumn Column { get; private set; }
        public object Value { get; set; }
    }
}
