// Stand-in for the Infragistics WinForms library: Infragistics.Win.UltraWinGrid rows and cells
// (values read from and written to the bound DataRow; unbound columns keep their values in the row).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Globalization;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>
    /// Rows, cells, their collections and the Selected holder hand nearly all state work to the
    /// owning grid. Index, visibility and selection getters call the grid's sync methods before
    /// reading the row's fields. Cell values and text go through the grid's get and set methods,
    /// and changing an appearance or list invalidates the row. Each row creates its cells on first
    /// use and caches one per column.
    /// </summary>
    public class UltraGridRow
    {
        internal readonly UltraGrid grid;
        internal readonly DataRow dataRow;
        internal readonly Dictionary<UltraGridColumn, object> unbound = new Dictionary<UltraGridColumn, object>();
        internal int index = -1, visibleIndex = -1;
        internal bool selected, hidden, filteredOut;
        CellsCollection cells;
        Appearance appearance;

        internal UltraGridRow(UltraGrid grid, DataRow dataRow) { this.grid = grid; this.dataRow = dataRow; }

        public int Index { get { grid.Sync(); return index; } }
        public int VisibleIndex { get { grid.Sync(); return visibleIndex; } }
        public int ListIndex { get { return grid.ListIndexOf(this); } }
        public UltraGridBand Band { get { return grid.DisplayLayout.Bands[0]; } }
        public CellsCollection Cells { get { if (cells == null) cells = new CellsCollection(this); return cells; } }
        public object ListObject { get { return grid.ListObjectOf(this); } }
        public object Tag { get; set; }
        public string Description { get; set; }
        public int Height { get; set; }
        /// <summary>
        /// Always false here, just as IsDataRow below is always true, since this stub has no
        /// group-by rows; in Infragistics, group-by rows report the reverse.
        /// </summary>
        public bool IsGroupByRow { get { return false; } }
        public bool IsAddRow { get { return dataRow != null && dataRow.RowState == DataRowState.Added; } }
        public bool IsDataRow { get { return true; } }
        public bool IsFilteredOut { get { grid.Sync(); return filteredOut; } }
        public bool HasExpansionIndicator { get { return false; } }
        public bool Expanded { get; set; }
        /// <summary>
        /// ParentRow is always null and HasParent and HasChild are always false in this stub,
        /// unlike Infragistics, where rows in child bands have parent rows.
        /// </summary>
        public UltraGridRow ParentRow { get { return null; } }
        public bool HasParent() { return false; }
        public bool HasChild() { return false; }
        public Activation Activation { get; set; }
        public bool DataChanged { get { return dataRow != null && dataRow.RowState == DataRowState.Modified; } }

        public Appearance Appearance
        {
            get { if (appearance == null) appearance = new Appearance(); return appearance; }
            set { appearance = value; grid.InvalidateRow(this); }
        }
        internal Appearance AppearanceOrNull { get { return appearance; } }

        public bool Selected
        {
            get { grid.SyncSelection(); return selected; }
            set { grid.SetRowSelected(this, value); }
        }
        public bool Hidden
        {
            get { return hidden; }
            set { if (hidden != value) { hidden = value; grid.FilterOrSortChanged(); } }
        }
        public bool Activated
        {
            get { return grid.ActiveRow == this; }
            set { if (value) grid.ActiveRow = this; else if (grid.ActiveRow == this) grid.ActiveRow = null; }
        }
        public void Activate() { grid.ActiveRow = this; }

        /// <summary>Deletes the row after asking (BeforeRowsDeleted may cancel or drop the prompt).</summary>
        public bool Delete() { return Delete(true); }
        public bool Delete(bool displayPrompt) { return grid.DeleteRows(new[] { this }, displayPrompt); }
        /// <summary>Ends the row's pending edit.</summary>
        public bool Update() { grid.UpdateData(); return true; }
        public void CancelUpdate() { if (dataRow != null && dataRow.HasVersion(DataRowVersion.Proposed)) dataRow.CancelEdit(); }
        public void Refresh() { grid.InvalidateRow(this); }
        /// <summary>
        /// The action is ignored in this stub, unlike Infragistics, where FireInitializeRow fires
        /// InitializeRow.
        /// </summary>
        public void Refresh(RefreshRow action) { grid.InvalidateRow(this); }
        /// <summary>
        /// These three methods are empty in this stub, unlike Infragistics, which expands,
        /// collapses or resizes the row.
        /// </summary>
        public void ExpandAll() { }
        public void CollapseAll() { }
        public void PerformAutoSize() { }

        internal bool IsLive { get { return dataRow == null || (dataRow.RowState != DataRowState.Deleted && dataRow.RowState != DataRowState.Detached); } }
    }

    public enum RefreshRow { None, RefreshDisplay, FireInitializeRow, ReloadData }

    public class CellsCollection : IEnumerable
    {
        readonly UltraGridRow row;
        readonly Dictionary<UltraGridColumn, UltraGridCell> cells = new Dictionary<UltraGridColumn, UltraGridCell>();
        internal CellsCollection(UltraGridRow row) { this.row = row; }
        public int Count { get { return row.grid.DisplayLayout.Bands[0].Columns.Count; } }
        public UltraGridCell this[int index] { get { return this[row.grid.DisplayLayout.Bands[0].Columns[index]]; } }
        public UltraGridCell this[string key] { get { return this[row.grid.DisplayLayout.Bands[0].Columns[key]]; } }
        public UltraGridCell this[UltraGridColumn column]
        {
            get
            {
                UltraGridCell c;
                if (!cells.TryGetValue(column, out c)) { c = new UltraGridCell(row, column); cells[column] = c; }
                return c;
            }
        }
        public bool Exists(string key) { return row.grid.DisplayLayout.Bands[0].Columns.Exists(key); }
        public IEnumerator GetEnumerator()
        {
            var list = new List<UltraGridCell>();
            foreach (UltraGridColumn c in row.grid.DisplayLayout.Bands[0].Columns) list.Add(this[c]);
            return list.GetEnumerator();
        }
    }

    public class UltraGridCell
    {
        readonly UltraGridRow row;
        readonly UltraGridColumn column;
        Appearance appearance;
        object originalValue, valueList;
        internal UltraGridCell(UltraGridRow row, UltraGridColumn column) { this.row = row; this.column = column; }

        public UltraGridRow Row { get { return row; } }
        public UltraGridColumn Column { get { return column; } }
        public UltraGridBand Band { get { return column.Band; } }
        public object Tag { get; set; }
        public string ToolTipText { get; set; }
        public Activation Activation { get; set; }
        /// <summary>The cell's own Activation decides, whatever its row and column allow.</summary>
        public bool IgnoreRowColActivation { get; set; }
        /// <summary>The cell's own list (the column's while it has none).</summary>
        public object ValueList { get { return valueList ?? column.ValueList; } set { valueList = value; row.grid.InvalidateRow(row); } }
        internal ValueList ValueListObject { get { return ValueList as ValueList; } }
        public bool Hidden { get; set; }
        public bool DataChanged { get; internal set; }
        public object OriginalValue { get { return originalValue ?? Value; } }
        public Appearance Appearance
        {
            get { if (appearance == null) appearance = new Appearance(); return appearance; }
            set { appearance = value; row.grid.InvalidateRow(row); }
        }
        internal Appearance AppearanceOrNull { get { return appearance; } }

        /// <summary>The stored value: the bound DataRow's field, or the row's own value for an unbound column.</summary>
        public object Value
        {
            get { return row.grid.GetCellValue(row, column); }
            set { row.grid.SetCellValue(this, value, false); }
        }
        /// <summary>
        /// The undo flag is ignored in this stub, unlike Infragistics, which can record the change
        /// for undo.
        /// </summary>
        public void SetValue(object value, bool storeInUndoStatck) { row.grid.SetCellValue(this, value, false); }

        /// <summary>The shown text (the text being typed while the cell is edited).</summary>
        public string Text { get { return row.grid.GetCellText(this); } }
        /// <summary>
        /// The mask mode is ignored in this stub, unlike Infragistics, which formats the text
        /// according to it.
        /// </summary>
        public string GetText(Infragistics.Win.UltraWinMaskedEdit.MaskMode maskMode) { return Text; }

        public bool Activated
        {
            get { return IsActiveCell; }
            set { if (value) row.grid.ActiveCell = this; }
        }
        public bool IsActiveCell { get { return row.grid.ActiveCell == this; } }
        public void Activate() { row.grid.ActiveCell = this; }
        public bool IsInEditMode { get { return row.grid.IsEditing(this); } }
        public bool Selected
        {
            get { return row.grid.IsCellSelected(this); }
            set { row.grid.SetCellSelected(this, value); }
        }
        public bool DroppedDown
        {
            get { return row.grid.IsDroppedDown(this); }
            set { row.grid.SetDroppedDown(this, value); }
        }
        public int SelStart { get { return row.grid.EditSel(this, 0); } set { row.grid.SetEditSel(this, 0, value); } }
        public int SelLength { get { return row.grid.EditSel(this, 1); } set { row.grid.SetEditSel(this, 1, value); } }
        public string SelText { get { return row.grid.EditSelText(this); } set { row.grid.SetEditSelText(this, value); } }
        public void Refresh() { row.grid.InvalidateRow(row); }
        internal void KeepOriginal(object v) { if (!DataChanged) { originalValue = v; DataChanged = true; } }
        public override string ToString() { return Text; }
    }

    /// <summary>Walks rows; the collections' GetEnumerator gives one.</summary>
    public class RowEnumerator : IEnumerator
    {
        readonly IList<UltraGridRow> rows;
        int pos = -1;
        internal RowEnumerator(IList<UltraGridRow> rows) { this.rows = rows; }
        public UltraGridRow Current { get { return rows[pos]; } }
        object IEnumerator.Current { get { return Current; } }
        public bool MoveNext() { return ++pos < rows.Count; }
        public void Reset() { pos = -1; }
    }

    /// <summary>The grid's rows in shown order (hidden and filtered-out rows included, as their Index counts them).</summary>
    public class RowsCollection : IEnumerable
    {
        readonly UltraGrid grid;
        internal RowsCollection(UltraGrid grid) { this.grid = grid; }
        public int Count { get { return grid.AllRows.Count; } }
        public UltraGridRow this[int index] { get { return grid.AllRows[index]; } }
        public UltraGridBand Band { get { return grid.DisplayLayout.Bands[0]; } }
        public int FilteredInRowCount { get { int n = 0; foreach (var r in grid.AllRows) if (!r.filteredOut) n++; return n; } }
        public int FilteredInNonGroupByRowCount { get { return FilteredInRowCount; } }
        public int VisibleRowCount { get { return grid.VisibleRows.Count; } }
        public UltraGridRow[] GetFilteredInNonGroupByRows() { return grid.AllRows.FindAll(r => !r.filteredOut).ToArray(); }
        public UltraGridRow[] All { get { return grid.AllRows.ToArray(); } }
        public UltraGridRow GetRowAtVisibleIndex(int visibleIndex)
        {
            var v = grid.VisibleRows;
            return visibleIndex >= 0 && visibleIndex < v.Count ? v[visibleIndex] : null;
        }
        public UltraGridRow GetRowWithListIndex(int listIndex) { return grid.RowWithListIndex(listIndex); }
        public int IndexOf(UltraGridRow row) { return grid.AllRows.IndexOf(row); }
        /// <summary>
        /// Both methods are empty in this stub, unlike Infragistics, which expands or collapses the
        /// rows.
        /// </summary>
        public void ExpandAll(bool recursive) { }
        public void CollapseAll(bool recursive) { }
        public void Refresh(RefreshRow action) { grid.RefreshRows(action == RefreshRow.FireInitializeRow); }
        public RowEnumerator GetEnumerator() { return new RowEnumerator(grid.AllRows.ToArray()); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class SelectedRowsCollection : IEnumerable
    {
        readonly UltraGrid grid;
        internal SelectedRowsCollection(UltraGrid grid) { this.grid = grid; }
        List<UltraGridRow> Rows { get { grid.SyncSelection(); return grid.AllRows.FindAll(r => r.selected); } }
        public int Count { get { return Rows.Count; } }
        public UltraGridRow this[int index] { get { return Rows[index]; } }
        public void Clear() { foreach (var r in Rows) grid.SetRowSelected(r, false); }
        public void Add(UltraGridRow row) { grid.SetRowSelected(row, true); }
        public void AddRange(UltraGridRow[] rows) { foreach (var r in rows) grid.SetRowSelected(r, true); }
        public void Remove(UltraGridRow row) { grid.SetRowSelected(row, false); }
        public bool Contains(UltraGridRow row) { return Rows.Contains(row); }
        public RowEnumerator GetEnumerator() { return new RowEnumerator(Rows); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class SelectedCellsCollection : IEnumerable
    {
        readonly UltraGrid grid;
        internal SelectedCellsCollection(UltraGrid grid) { this.grid = grid; }
        public int Count { get { return grid.SelectedCellList().Count; } }
        public UltraGridCell this[int index] { get { return grid.SelectedCellList()[index]; } }
        public void Clear() { grid.ClearCellSelection(); }
        public IEnumerator GetEnumerator() { return grid.SelectedCellList().GetEnumerator(); }
    }

    /// <summary>
    /// Always empty in this stub, unlike Infragistics, which tracks selected columns.
    /// </summary>
    public class SelectedColsCollection : IEnumerable
    {
        public int Count { get { return 0; } }
        public void Clear() { }
        public IEnumerator GetEnumerator() { return new List<UltraGridColumn>().GetEnumerator(); }
    }

    /// <summary>The grid's selected rows and cells.</summary>
    public class Selected
    {
        internal Selected(UltraGrid grid)
        {
            Rows = new SelectedRowsCollection(grid); Cells = new SelectedCellsCollection(grid); Columns = new SelectedColsCollection();
        }
        public SelectedRowsCollection Rows { get; private set; }
        public SelectedCellsCollection Cells { get; private set; }
        public SelectedColsCollection Columns { get; private set; }
    }
}
