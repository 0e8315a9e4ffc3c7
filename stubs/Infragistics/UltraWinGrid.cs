// Stand-in for the Infragistics WinForms library: Infragistics.Win.UltraWinGrid.UltraGrid, a data grid built on
// System.Windows.Forms.DataGridView (virtual mode). It binds a DataTable, DataView, DataSet(+DataMember) or
// UltraDataSource, shows and edits the rows, writes edits back to the bound rows and raises the grid's events.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinDataSource;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGrid : UserControl, ISupportInitialize
    {
        readonly GridView dgv;
        readonly Label captionLabel = new Label { Dock = DockStyle.Top, Height = 20, Visible = false, TextAlign = ContentAlignment.MiddleLeft, BackColor = SystemColors.ActiveCaption, ForeColor = SystemColors.ActiveCaptionText };
        readonly Label summaryLabel = new Label { Dock = DockStyle.Bottom, Height = 20, Visible = false, TextAlign = ContentAlignment.MiddleRight };
        readonly UltraGridLayout layout;
        readonly RowsCollection rowsCollection;
        readonly Selected selected;
        object dataSource;
        string dataMember = "";
        DataView view;
        readonly Dictionary<DataRow, UltraGridRow> rowMap = new Dictionary<DataRow, UltraGridRow>();
        List<UltraGridRow> allRows = new List<UltraGridRow>();
        List<UltraGridRow> visibleRows = new List<UltraGridRow>();
        List<UltraGridColumn> shownColumns = new List<UltraGridColumn>();
        bool rowsDirty = true, layoutDirty = true, pending, syncing, initializing, refreshing, selectionSyncing, editorReady, fillingEditor, resort;
        UltraGridRow activeRow;
        UltraGridColumn activeColumn;
        UltraGridCell updatingCell;
        readonly HashSet<Control> hookedEditors = new HashSet<Control>();
        DataGridViewCell lastClickCell;
        int lastClickTime;

        static UltraGrid() { SendKeysFunctionKeys(); }

        /// <summary>
        /// Mono's X11 SendKeys has no keys for F1-F24 and sends the key whose symbol has the same number:
        /// SendKeys.Send("{F2}") (the code's way to put a cell in edit mode) types a q into the cell and "{F4}"
        /// (to open a cell's list) an s, which picks the first item starting with s. Its table of keys gets
        /// their X key symbols, so the grid receives F2 and F4.
        /// </summary>
        static void SendKeysFunctionKeys()
        {
            var t = typeof(Control).Assembly.GetType("System.Windows.Forms.X11Keyboard");
            var f = t == null ? null : t.GetField("nonchar_vkey_key", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic);
            var keys = f == null ? null : f.GetValue(null) as int[];
            const int XK_F1 = 0xFFBE;
            if (keys == null || keys.Length <= (int)Keys.F24) return;
            for (int k = (int)Keys.F1; k <= (int)Keys.F24; k++)
                if (keys[k] == 0) keys[k] = XK_F1 + k - (int)Keys.F1;
        }

        public UltraGrid()
        {
            layout = new UltraGridLayout(this);
            rowsCollection = new RowsCollection(this);
            selected = new Selected(this);
            dgv = new GridView(this) { Dock = DockStyle.Fill };
            Controls.Add(dgv);
            Controls.Add(summaryLabel);
            Controls.Add(captionLabel);
            HookGrid();
        }

        // ---- events -------------------------------------------------------------------------------
        public event InitializeLayoutEventHandler InitializeLayout;
        public event InitializeRowEventHandler InitializeRow;
        public event DoubleClickRowEventHandler DoubleClickRow;
        public event DoubleClickCellEventHandler DoubleClickCell;
        public event CellEventHandler AfterCellUpdate;
        public event BeforeCellUpdateEventHandler BeforeCellUpdate;
        public event CellEventHandler CellChange;
        public event CellEventHandler ClickCellButton;
        public event CellEventHandler CellListSelect;
        public event CellEventHandler AfterCellListCloseUp;
        public event BeforeRowsDeletedEventHandler BeforeRowsDeleted;
        public event EventHandler AfterRowsDeleted;
        public event EventHandler AfterRowActivate;
        public event RowEventHandler AfterRowInsert;
        /// <summary>
        /// AfterRowUpdate and BeforeRowUpdate are never raised in this stub, whereas Infragistics
        /// raises them when a row's changes are committed to the data source, and BeforeRowUpdate's
        /// handler can cancel that commit.
        /// </summary>
        public event RowEventHandler AfterRowUpdate;
        public event CancelableRowEventHandler BeforeRowUpdate;
        public event EventHandler AfterCellActivate;
        /// <summary>
        /// BeforeCellActivate and BeforeCellDeactivate are never raised here. Infragistics raises
        /// them before the active cell changes and lets a handler cancel the change; in this stub,
        /// changes of the active cell only raise AfterCellActivate and AfterRowActivate.
        /// </summary>
        public event CancelableCellEventHandler BeforeCellActivate;
        public event CancelEventHandler BeforeCellDeactivate;
        public event AfterSelectChangeEventHandler AfterSelectChange;
        public event BeforeExitEditModeEventHandler BeforeExitEditMode;
        public event EventHandler AfterExitEditMode;
        public event CancelEventHandler BeforeEnterEditMode;
        public event EventHandler AfterEnterEditMode;
        public event ErrorEventHandler Error;
        public event CellDataErrorEventHandler CellDataError;
        /// <summary>
        /// BeforeDisplayDataErrorTooltip and FilterCellValueChanged are never raised in this stub,
        /// unlike Infragistics, which raises them before it shows a data error tooltip and when a
        /// filter row cell's value changes.
        /// </summary>
        public event BeforeDisplayDataErrorTooltipEventHandler BeforeDisplayDataErrorTooltip;
        public event FilterCellValueChangedEventHandler FilterCellValueChanged;

        // ---- public members -----------------------------------------------------------------------
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public UltraGridLayout DisplayLayout { get { return layout; } }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public RowsCollection Rows { get { Sync(); return rowsCollection; } }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Selected Selected { get { return selected; } }
        /// <summary>
        /// UseAppStyling and UseOsThemes are only stored: nothing here reads them. In Infragistics
        /// they decide whether application styling and the operating system's themes draw the grid.
        /// </summary>
        public bool UseAppStyling { get; set; }
        public bool UseOsThemes { get; set; }
        /// <summary>
        /// Stored only and never read here. In Infragistics, setting it keeps the active row in
        /// step with the CurrencyManager's position for the bound list.
        /// </summary>
        public bool SyncWithCurrencyManager { get; set; }
        /// <summary>
        /// Never read in this stub, where each pushed cell value goes straight into the bound
        /// DataRow. In Infragistics this setting decides when edits are committed to the data
        /// source, such as on row change or on cell change.
        /// </summary>
        public UpdateMode UpdateMode { get; set; }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override string Text
        {
            get { return base.Text; }
            set { base.Text = value; captionLabel.Text = value; LayoutChanged(); }
        }

        public object DataSource
        {
            get { return dataSource; }
            set { SetDataBinding(value, dataMember); }
        }
        public string DataMember
        {
            get { return dataMember; }
            set { SetDataBinding(dataSource, value); }
        }

        public void SetDataBinding(object source, string member)
        {
            dataSource = source;
            dataMember = member ?? "";
            Bind();
        }
        public void DataBind() { Bind(); }

        public UltraGridRow ActiveRow
        {
            get { Sync(); return activeRow != null && activeRow.IsLive && allRows.Contains(activeRow) ? activeRow : null; }
            set
            {
                Sync();
                activeRow = value;
                if (value == null) activeColumn = null;
                else if (activeColumn == null || activeColumn.Hidden) activeColumn = FirstShownColumn();
                MoveDgvToActive();
            }
        }

        public UltraGridCell ActiveCell
        {
            get
            {
                var r = ActiveRow;
                return r == null || activeColumn == null || !Band0.Columns.List.Contains(activeColumn) ? null : r.Cells[activeColumn];
            }
            set
            {
                Sync();
                if (value == null) { activeColumn = null; MoveDgvToActive(); return; }
                activeRow = value.Row; activeColumn = value.Column;
                MoveDgvToActive();
            }
        }

        /// <summary>Commits the cell being edited into the bound row.</summary>
        public void UpdateData()
        {
            if (dgv.IsCurrentCellInEditMode) dgv.EndEdit();
            foreach (var r in allRows)
                if (r.dataRow != null && r.dataRow.HasVersion(DataRowVersion.Proposed)) r.dataRow.EndEdit();
        }

        public bool PerformAction(UltraGridAction action) { return PerformAction(action, false, false); }
        public bool PerformAction(UltraGridAction action, bool shift, bool control)
        {
            EnsureDisplay();
            var cur = dgv.CurrentCell;
            switch (action)
            {
                case UltraGridAction.EnterEditMode:
                case UltraGridAction.EnterEditModeAndDropdown:
                    if (cur == null) return false;
                    if (!dgv.Focused && dgv.CanFocus) dgv.Focus();
                    return dgv.IsCurrentCellInEditMode || dgv.BeginEdit(true);
                case UltraGridAction.ExitEditMode:
                    return !dgv.IsCurrentCellInEditMode || dgv.EndEdit();
                case UltraGridAction.CommitRow:
                    UpdateData(); return true;
                // UndoRow does no more than UndoCell here: it cancels the edit of the current cell
                // only. In Infragistics, UndoRow puts back the original values of every changed
                // cell in the active row.
                case UltraGridAction.UndoCell:
                case UltraGridAction.UndoRow:
                    return dgv.CancelEdit();
                case UltraGridAction.DeactivateCell:
                    if (dgv.IsCurrentCellInEditMode && !dgv.EndEdit()) return false;
                    activeColumn = null;
                    return true;
                case UltraGridAction.AboveCell:
                case UltraGridAction.AboveRow:
                case UltraGridAction.PrevRow:
                    return MoveTo(cur, -1, 0);
                case UltraGridAction.BelowCell:
                case UltraGridAction.BelowRow:
                case UltraGridAction.NextRow:
                    return MoveTo(cur, 1, 0);
                case UltraGridAction.NextCell:
                case UltraGridAction.NextCellByTab:
                    return MoveTo(cur, 0, 1);
                case UltraGridAction.PrevCell:
                case UltraGridAction.PrevCellByTab:
                    return MoveTo(cur, 0, -1);
                case UltraGridAction.FirstRowInBand:
                case UltraGridAction.FirstRowInGrid:
                    if (visibleRows.Count == 0) return false;
                    ActiveRow = visibleRows[0]; return true;
                case UltraGridAction.LastRowInBand:
                case UltraGridAction.LastRowInGrid:
                    if (visibleRows.Count == 0) return false;
                    ActiveRow = visibleRows[visibleRows.Count - 1]; return true;
                case UltraGridAction.FirstCellInRow:
                case UltraGridAction.LastCellInRow:
                    if (cur == null) return false;
                    var cols = dgv.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).ToList();
                    if (cols.Count == 0) return false;
                    dgv.CurrentCell = dgv.Rows[cur.RowIndex].Cells[(action == UltraGridAction.FirstCellInRow ? cols[0] : cols[cols.Count - 1]).Index];
                    return true;
                case UltraGridAction.ToggleCheckbox:
                    var checkCell = ActiveCell;
                    if (checkCell == null) return false;
                    SetCellValue(checkCell, !AsBool(checkCell.Value), true); return true;
                case UltraGridAction.ToggleDropdown:
                    var listCell = ActiveCell;
                    if (listCell == null) return false;
                    SetDroppedDown(listCell, !IsDroppedDown(listCell)); return true;
                case UltraGridAction.DeleteRows:
                    return DeleteRows(Selected.Rows.Cast<UltraGridRow>().ToArray(), true);
                case UltraGridAction.ToggleRowSel:
                    var r = ActiveRow;
                    if (r == null) return false;
                    SetRowSelected(r, !r.Selected); return true;
                // ActivateCell, ToggleCellSel, ExpandRow and CollapseRow do nothing in this stub
                // and still return true, unlike Infragistics, where these actions act on the
                // active cell or row.
                case UltraGridAction.ActivateCell:
                case UltraGridAction.ToggleCellSel:
                case UltraGridAction.ExpandRow:
                case UltraGridAction.CollapseRow:
                    return true;
            }
            return false;
        }

        public void ResetDisplayLayout() { Band0.Reset(); }
        /// <summary>
        /// An empty body: the grid goes on painting between BeginUpdate and EndUpdate in this stub,
        /// unlike Infragistics, which suspends the grid's painting until EndUpdate is called.
        /// </summary>
        public void BeginUpdate() { }
        public void EndUpdate() { EnsureDisplay(); }
        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; LayoutChanged(); }
        public override void Refresh() { RefreshRows(false); base.Refresh(); }

        // ---- binding ------------------------------------------------------------------------------
        internal UltraGridBand Band0 { get { return layout.Bands.Band0; } }
        internal List<UltraGridRow> AllRows { get { Sync(); return allRows; } }
        internal List<UltraGridRow> VisibleRows { get { Sync(); return visibleRows; } }

        void Bind()
        {
            if (dgv.IsCurrentCellInEditMode) { try { dgv.CancelEdit(); dgv.EndEdit(); } catch (Exception) { } }
            if (view != null) view.ListChanged -= View_ListChanged;
            view = ResolveView(dataSource, dataMember);
            if (view != null) view.ListChanged += View_ListChanged;
            rowMap.Clear();
            allRows = new List<UltraGridRow>(); visibleRows = new List<UltraGridRow>();
            activeRow = null; activeColumn = null;
            Band0.Columns.Bind(view == null ? null : view.Table.Columns);
            if (view != null && !string.IsNullOrEmpty(view.Table.TableName)) Band0.Key = view.Table.TableName;
            rowsDirty = true; layoutDirty = true;
            if (InitializeLayout != null) InitializeLayout(this, new InitializeLayoutEventArgs(layout));
            Sync();
            // bound to rows, the grid makes the first row the active one
            if (activeRow == null && visibleRows.Count > 0) activeRow = visibleRows[0];
            RefreshDisplay();
        }

        static DataView ResolveView(object source, string member)
        {
            if (source == null) return null;
            var uds = source as UltraDataSource;
            if (uds != null) return uds.Table.DefaultView;
            var dv = source as DataView;
            if (dv != null) return dv;
            var dt = source as DataTable;
            if (dt != null) return dt.DefaultView;
            var ds = source as DataSet;
            if (ds != null)
            {
                if (!string.IsNullOrEmpty(member) && ds.Tables.Contains(member)) return ds.Tables[member].DefaultView;
                return ds.Tables.Count > 0 ? ds.Tables[0].DefaultView : null;
            }
            var dvm = source as DataViewManager;
            if (dvm != null && dvm.DataSet != null) return ResolveView(dvm.DataSet, member);
            var ls = source as IListSource;
            if (ls != null) return ResolveView(ls.GetList(), member);
            var bs = source as BindingSource;
            if (bs != null) return ResolveView(bs.DataSource, bs.DataMember);
            var list = source as System.Collections.IEnumerable;
            if (list != null) return ListToTable(list).DefaultView;
            return null;
        }

        /// <summary>A list of objects is shown through a table of their public properties (read from the objects once).</summary>
        static DataTable ListToTable(System.Collections.IEnumerable list)
        {
            var t = new DataTable("List");
            PropertyDescriptorCollection props = null;
            foreach (object o in list)
            {
                if (props == null)
                {
                    props = TypeDescriptor.GetProperties(o);
                    foreach (PropertyDescriptor p in props)
                        t.Columns.Add(p.Name, Nullable.GetUnderlyingType(p.PropertyType) ?? p.PropertyType);
                }
                var row = t.NewRow();
                foreach (PropertyDescriptor p in props) row[p.Name] = p.GetValue(o) ?? DBNull.Value;
                t.Rows.Add(row);
            }
            return t;
        }

        void View_ListChanged(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType == ListChangedType.PropertyDescriptorAdded || e.ListChangedType == ListChangedType.PropertyDescriptorDeleted
                || e.ListChangedType == ListChangedType.PropertyDescriptorChanged)
            {
                Band0.Columns.Bind(view.Table.Columns);
                layoutDirty = true;
            }
            if (e.ListChangedType == ListChangedType.ItemChanged && !Band0.ColumnFilters.Active && Band0.SortedColumns.Count == 0)
            {
                if (e.NewIndex >= 0 && e.NewIndex < view.Count)
                {
                    UltraGridRow r;
                    if (rowMap.TryGetValue(view[e.NewIndex].Row, out r)) InvalidateRow(r);
                }
                return;
            }
            rowsDirty = true;
            Schedule();
        }

        internal void ResetUnboundValues() { foreach (var r in allRows) r.unbound.Clear(); }

        /// <summary>Brings the row list up to date with the bound rows, sorting and filters.</summary>
        internal void Sync()
        {
            if (!rowsDirty || syncing) return;
            syncing = true;
            var created = new List<UltraGridRow>();
            try
            {
                rowsDirty = false;
                var list = new List<UltraGridRow>();
                if (view != null)
                {
                    var live = new HashSet<DataRow>();
                    foreach (DataRowView drv in view)
                    {
                        var dr = drv.Row;
                        live.Add(dr);
                        UltraGridRow r;
                        if (!rowMap.TryGetValue(dr, out r)) { r = new UltraGridRow(this, dr); rowMap[dr] = r; created.Add(r); }
                        list.Add(r);
                    }
                    foreach (var dead in rowMap.Keys.Where(k => !live.Contains(k)).ToList()) rowMap.Remove(dead);
                }
                var band = Band0;
                // as in the grid, rows added or changed after the rows were sorted do not move the sorted ones
                // and follow them in the order added, until the sort changes or all the rows are new
                if (band.SortedColumns.Count > 0 && !resort && created.Count < list.Count)
                    list = list.Where(r => !created.Contains(r)).OrderBy(r => r.index).Concat(created).ToList();
                else if (band.SortedColumns.Count > 0)
                {
                    var keys = band.SortedColumns.Cast<UltraGridColumn>().ToList();
                    var order = list.Select((r, i) => new { r, i }).ToList();
                    order.Sort((a, b) =>
                    {
                        foreach (var c in keys)
                        {
                            int d = FilterCondition.Compare(GetCellValue(a.r, c), GetCellValue(b.r, c));
                            if (c.SortIndicator == SortIndicator.Descending) d = -d;
                            if (d != 0) return d;
                        }
                        return a.i.CompareTo(b.i);
                    });
                    list = order.Select(x => x.r).ToList();
                }
                resort = false;
                var vis = new List<UltraGridRow>();
                for (int i = 0; i < list.Count; i++)
                {
                    var r = list[i];
                    r.index = i;
                    r.filteredOut = band.ColumnFilters.Active && !band.ColumnFilters.Passes(r);
                    r.visibleIndex = -1;
                    if (!r.hidden && !r.filteredOut) { r.visibleIndex = vis.Count; vis.Add(r); }
                }
                allRows = list; visibleRows = vis;
            }
            finally { syncing = false; }
            if (InitializeRow != null)
                foreach (var r in created) InitializeRow(this, new InitializeRowEventArgs(r, false));
            Schedule();
        }

        internal void RefreshRows(bool fireInitializeRow)
        {
            rowsDirty = true; Sync();
            if (fireInitializeRow && InitializeRow != null)
                foreach (var r in allRows.ToList()) InitializeRow(this, new InitializeRowEventArgs(r, true));
            RefreshDisplay();
        }

        internal void LayoutChanged() { layoutDirty = true; Schedule(); }
        internal void FilterOrSortChanged() { rowsDirty = true; resort = true; Schedule(); }

        void Schedule()
        {
            if (pending || initializing) return;
            if (IsHandleCreated && !IsDisposed)
            {
                pending = true;
                try { BeginInvoke(new MethodInvoker(ApplyPending)); } catch (Exception) { pending = false; }
            }
        }
        void ApplyPending() { pending = false; if (!IsDisposed) { Sync(); RefreshDisplay(); } }
        void EnsureDisplay() { Sync(); if (layoutDirty || dgv.RowCount != ShownRowCount) RefreshDisplay(); }
        /// <summary>Rows the DataGridView shows (none while it has no columns: it would add a column of its own).</summary>
        int ShownRowCount { get { return dgv.ColumnCount > 0 ? visibleRows.Count : 0; } }
        /// <summary>The cell being edited leaves edit mode, its text committed, when the focus leaves the grid.</summary>
        protected override void OnLeave(EventArgs e)
        {
            if (dgv.IsCurrentCellInEditMode) { try { dgv.EndEdit(); } catch (Exception) { } }
            base.OnLeave(e);
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            // Mono's DataGridView makes the first cell current when its BindingContext first comes to be, which
            // a list cell's editor asks for: let that happen now, not on the first edit.
            _ = dgv.BindingContext;
            Sync(); RefreshDisplay();
        }

        internal int ListIndexOf(UltraGridRow r)
        {
            if (view == null || r.dataRow == null) return -1;
            for (int i = 0; i < view.Count; i++) if (view[i].Row == r.dataRow) return i;
            return -1;
        }
        internal object ListObjectOf(UltraGridRow r)
        {
            int i = ListIndexOf(r);
            return i < 0 ? (object)r.dataRow : view[i];
        }
        internal UltraGridRow RowWithListIndex(int i)
        {
            Sync();
            if (view == null || i < 0 || i >= view.Count) return null;
            UltraGridRow r;
            return rowMap.TryGetValue(view[i].Row, out r) ? r : null;
        }

        // ---- cell values --------------------------------------------------------------------------
        internal object GetCellValue(UltraGridRow row, UltraGridColumn col)
        {
            if (col.dataColumn != null && row.dataRow != null && col.dataColumn.Table == row.dataRow.Table)
            {
                var dr = row.dataRow;
                if (dr.RowState == DataRowState.Deleted) return dr.HasVersion(DataRowVersion.Original) ? dr[col.dataColumn, DataRowVersion.Original] : DBNull.Value;
                if (dr.RowState == DataRowState.Detached && !dr.HasVersion(DataRowVersion.Proposed)) return DBNull.Value;
                return dr[col.dataColumn];
            }
            object v;
            if (row.unbound.TryGetValue(col, out v)) return v;
            return col.DefaultCellValue;
        }

        /// <summary>Writes a cell's value into the bound row (or the row's unbound store), between BeforeCellUpdate and AfterCellUpdate.</summary>
        internal void SetCellValue(UltraGridCell cell, object value, bool fromUser)
        {
            var col = cell.Column;
            bool outer = updatingCell == null;
            if (outer && BeforeCellUpdate != null)
            {
                updatingCell = cell;
                try
                {
                    var be = new BeforeCellUpdateEventArgs(cell, value);
                    BeforeCellUpdate(this, be);
                    if (be.Cancel) { InvalidateRow(cell.Row); return; }
                }
                finally { updatingCell = null; }
            }
            cell.KeepOriginal(GetCellValue(cell.Row, col));
            if (col.dataColumn != null && cell.Row.dataRow != null)
            {
                var dc = col.dataColumn;
                object v = value ?? DBNull.Value;
                if (!(v is DBNull) && v.GetType() != dc.DataType)
                {
                    if (v is string && ((string)v).Length == 0 && dc.DataType != typeof(string)) v = DBNull.Value;
                    else
                    {
                        try { v = Convert.ChangeType(v, dc.DataType, CultureInfo.CurrentCulture); }
                        catch (Exception) { }
                    }
                }
                cell.Row.dataRow[dc] = v;
            }
            else
            {
                object v = value;
                var t = col.DataType; // an unbound column without a DataType holds strings
                if (v != null && !(v is DBNull) && v.GetType() != t && t != typeof(object))
                {
                    if (v is string && ((string)v).Length == 0 && t != typeof(string)) v = DBNull.Value;
                    else { try { v = Convert.ChangeType(v, t, CultureInfo.CurrentCulture); } catch (Exception) { } }
                }
                cell.Row.unbound[col] = v;
            }
            InvalidateRow(cell.Row);
            if (!fromUser && IsEditing(cell)) ShowInEditor(cell);
            if (outer && AfterCellUpdate != null)
            {
                updatingCell = cell;
                try { AfterCellUpdate(this, new CellEventArgs(cell)); }
                finally { updatingCell = null; }
            }
        }

        /// <summary>Puts a value set in code on the cell being edited into its editor (the edit would otherwise write the old text back).</summary>
        void ShowInEditor(UltraGridCell cell)
        {
            var ctl = dgv.EditingControl;
            if (ctl is ComboBox) { FillListEditor((ComboBox)ctl, cell); return; }
            var tb = ctl as TextBoxBase;
            if (tb == null) return;
            bool was = fillingEditor;
            fillingEditor = true;
            try { tb.Text = FormatValue(cell, GetCellValue(cell.Row, cell.Column)); tb.SelectionStart = tb.TextLength; }
            finally { fillingEditor = was; }
        }

        internal string GetCellText(UltraGridCell cell)
        {
            if (IsEditing(cell) && dgv.EditingControl != null) return MaskedText(cell.Column, dgv.EditingControl.Text, true);
            object v = GetCellValue(cell.Row, cell.Column);
            // An empty value (not a null one, which gives the NullText) of a mask with decimals reads as its editor shows it.
            if (v is string && ((string)v).Trim().Length == 0 && (cell.Column.MaskInput ?? "").Contains(".")) return MaskedText(cell.Column, (string)v, true);
            return FormatValue(cell, v);
        }

        /// <summary>
        /// A number in a numeric mask with decimals ("999999.99") is shown in the mask's form: "25" as "25.00";
        /// the editor of an empty one holds the mask's decimal point alone. A mask with literals ("##:##") shows
        /// the digits in its places between its literals, the places left open as prompts: "1430" as "14:30"; its
        /// empty editor shows the prompts alone. A date column with no mask of its own has the date editor's
        /// ##/##/####: "10012027" as "10/01/2027", an empty one "__/__/____".
        /// </summary>
        static string MaskedText(UltraGridColumn col, string text, bool editing)
        {
            string mask = string.IsNullOrEmpty(col.MaskInput) && col.DataType == typeof(DateTime) ? "##/##/####" : col.MaskInput;
            if (string.IsNullOrEmpty(mask) || text == null) return text;
            int point = mask.IndexOf('.');
            var digits = new Queue<char>(text.Where(char.IsDigit));
            if (point < 0 && mask.Trim('9', '#').Length > 0 && (digits.Count > 0 || editing))
                return new string(mask.Select(m => m != '#' && m != '9' ? m : digits.Count > 0 ? digits.Dequeue() : '_').ToArray());
            if (point < 0 || mask.Trim('9', '#', '.').Length > 0) return text;
            if (text.Trim().Length == 0) return editing ? CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator : text;
            decimal d;
            if (!decimal.TryParse(text.Trim(), NumberStyles.Number, CultureInfo.CurrentCulture, out d)) return text;
            return d.ToString("0." + new string('0', mask.Length - point - 1), CultureInfo.CurrentCulture);
        }

        internal static string FormatValue(UltraGridCell cell, object v)
        {
            var col = cell.Column;
            if (v == null || v is DBNull) return col.NullText ?? "";
            var vl = cell.ValueListObject;
            if (vl != null) return vl.GetText(v);
            if (!string.IsNullOrEmpty(col.Format) && v is IFormattable)
                return ((IFormattable)v).ToString(col.Format, CultureInfo.CurrentCulture);
            if (!string.IsNullOrEmpty(col.MaskInput)) return MaskedText(col, Convert.ToString(v, CultureInfo.CurrentCulture), false);
            if (v is DateTime)
            {
                var d = (DateTime)v;
                return d.TimeOfDay == TimeSpan.Zero ? d.ToString("d", CultureInfo.CurrentCulture) : d.ToString(CultureInfo.CurrentCulture);
            }
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        /// <summary>True when the DataGridView gives back what the cell already holds (it commits unchanged cells too).</summary>
        static bool SameValue(object old, object v, DataGridViewColumn gc)
        {
            bool on = old == null || old is DBNull, vn = v == null || v is DBNull || (v is string && ((string)v).Length == 0);
            if (on || vn) return on && vn;
            if (gc is DataGridViewCheckBoxColumn) return AsBool(old) == AsBool(v);
            if (gc is DataGridViewComboBoxColumn) return false;
            return Equals(old, v);
        }

        static bool AsBool(object v)
        {
            if (v == null || v is DBNull) return false;
            if (v is bool) return (bool)v;
            if (v is string)
            {
                bool b; double d;
                if (bool.TryParse((string)v, out b)) return b;
                return double.TryParse((string)v, out d) && d != 0;
            }
            try { return Convert.ToDouble(v) != 0; } catch (Exception) { return false; }
        }

        // ---- rows: add / delete / select ----------------------------------------------------------
        internal UltraGridRow AddNewRow()
        {
            if (dgv.IsCurrentCellInEditMode) dgv.EndEdit();
            if (view == null)
            {
                if (Band0.Columns.Count == 0) throw new InvalidOperationException("The grid has no data source to add a row to.");
                // A grid without a data source keeps its rows in a table of its own.
                var t = new DataTable(Band0.Key);
                dataSource = t;
                Bind();
            }
            var table = view.Table;
            var dr = table.NewRow();
            foreach (UltraGridColumn c in Band0.Columns)
                if (c.dataColumn != null && c.DefaultCellValue != null) dr[c.dataColumn] = c.DefaultCellValue;
            table.Rows.Add(dr);
            rowsDirty = true;
            Sync();
            UltraGridRow r;
            if (!rowMap.TryGetValue(dr, out r)) return null;
            ActiveRow = r;
            if (AfterRowInsert != null) AfterRowInsert(this, new RowEventArgs(r));
            return r;
        }

        internal bool DeleteRows(UltraGridRow[] rows, bool displayPrompt)
        {
            if (rows.Length == 0) return false;
            if (dgv.IsCurrentCellInEditMode) dgv.CancelEdit();
            var e = new BeforeRowsDeletedEventArgs(rows, displayPrompt);
            if (BeforeRowsDeleted != null) BeforeRowsDeleted(this, e);
            if (e.Cancel) return false;
            if (e.DisplayPromptMsg &&
                MessageBox.Show("You have selected " + rows.Length + " row(s) for deletion.\r\nChoose Yes to delete the row(s) or No to exit.",
                    "Delete Rows", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes) return false;
            foreach (var r in rows)
            {
                r.selected = false;
                if (r.dataRow != null && r.dataRow.RowState != DataRowState.Deleted && r.dataRow.RowState != DataRowState.Detached)
                    r.dataRow.Delete();
                if (r == activeRow) activeRow = null;
            }
            rowsDirty = true;
            Sync();
            RefreshDisplay();
            if (AfterRowsDeleted != null) AfterRowsDeleted(this, EventArgs.Empty);
            return true;
        }

        internal void SyncSelection()
        {
            if (selectionSyncing || dgv.RowCount != visibleRows.Count) return;
            foreach (var r in visibleRows) r.selected = false;
            foreach (DataGridViewRow gr in dgv.SelectedRows)
                if (gr.Index >= 0 && gr.Index < visibleRows.Count) visibleRows[gr.Index].selected = true;
        }

        internal void SetRowSelected(UltraGridRow row, bool value)
        {
            EnsureDisplay();
            SyncSelection();
            row.selected = value;
            if (row.visibleIndex >= 0 && row.visibleIndex < dgv.RowCount)
            {
                selectionSyncing = true;
                try
                {
                    if (value && !dgv.MultiSelect)
                        foreach (var r in allRows) if (r != row) r.selected = false;
                    dgv.Rows[row.visibleIndex].Selected = value;
                }
                catch (Exception) { }
                finally { selectionSyncing = false; }
            }
            if (AfterSelectChange != null) AfterSelectChange(this, new AfterSelectChangeEventArgs(typeof(UltraGridRow)));
        }

        internal bool IsCellSelected(UltraGridCell cell)
        {
            var dc = DgvCell(cell);
            return dc != null && dc.Selected;
        }
        internal void SetCellSelected(UltraGridCell cell, bool value)
        {
            EnsureDisplay();
            var dc = DgvCell(cell);
            if (dc != null) { try { dc.Selected = value; } catch (Exception) { } }
        }
        internal List<UltraGridCell> SelectedCellList()
        {
            var l = new List<UltraGridCell>();
            foreach (DataGridViewCell c in dgv.SelectedCells)
                if (c.RowIndex >= 0 && c.RowIndex < visibleRows.Count && c.ColumnIndex < shownColumns.Count)
                    l.Add(visibleRows[c.RowIndex].Cells[shownColumns[c.ColumnIndex]]);
            return l;
        }
        internal void ClearCellSelection() { dgv.ClearSelection(); }

        DataGridViewCell DgvCell(UltraGridCell cell)
        {
            int ci = shownColumns.IndexOf(cell.Column);
            int ri = cell.Row.visibleIndex;
            if (ci < 0 || ri < 0 || ri >= dgv.RowCount || ci >= dgv.ColumnCount) return null;
            return dgv.Rows[ri].Cells[ci];
        }

        // ---- editing state ------------------------------------------------------------------------
        internal bool IsEditing(UltraGridCell cell)
        {
            var cur = dgv.CurrentCell;
            return cur != null && dgv.IsCurrentCellInEditMode && cur.RowIndex == cell.Row.visibleIndex
                && cur.ColumnIndex >= 0 && cur.ColumnIndex < shownColumns.Count && shownColumns[cur.ColumnIndex] == cell.Column;
        }
        internal bool IsDroppedDown(UltraGridCell cell)
        {
            var cb = IsEditing(cell) ? dgv.EditingControl as ComboBox : null;
            return cb != null && cb.DroppedDown;
        }
        internal void SetDroppedDown(UltraGridCell cell, bool value)
        {
            if (value)
            {
                ActiveCell = cell;
                if (!dgv.IsCurrentCellInEditMode) dgv.BeginEdit(false);
            }
            var cb = IsEditing(cell) ? dgv.EditingControl as ComboBox : null;
            if (cb != null) { try { cb.DroppedDown = value; } catch (Exception) { } }
        }
        internal int EditSel(UltraGridCell cell, int which)
        {
            var tb = IsEditing(cell) ? dgv.EditingControl as TextBoxBase : null;
            if (tb == null) return which == 0 ? 0 : cell.Text.Length;
            return which == 0 ? tb.SelectionStart : tb.SelectionLength;
        }
        internal void SetEditSel(UltraGridCell cell, int which, int value)
        {
            var tb = IsEditing(cell) ? dgv.EditingControl as TextBoxBase : null;
            if (tb == null) return;
            if (which == 0) tb.SelectionStart = value; else tb.SelectionLength = value;
        }
        internal string EditSelText(UltraGridCell cell)
        {
            var tb = IsEditing(cell) ? dgv.EditingControl as TextBoxBase : null;
            return tb == null ? "" : tb.SelectedText;
        }
        internal void SetEditSelText(UltraGridCell cell, string value)
        {
            var tb = IsEditing(cell) ? dgv.EditingControl as TextBoxBase : null;
            if (tb != null) tb.SelectedText = value;
        }

        // ---- display ------------------------------------------------------------------------------
        UltraGridColumn FirstShownColumn()
        {
            return Band0.Columns.List.Where(c => !c.Hidden).OrderBy(c => c.Header.VisiblePosition).FirstOrDefault();
        }

        internal void InvalidateRow(UltraGridRow r)
        {
            if (r.visibleIndex >= 0 && r.visibleIndex < dgv.RowCount && !refreshing) dgv.InvalidateRow(r.visibleIndex);
        }

        internal void AutoResizeColumn(UltraGridColumn c)
        {
            EnsureDisplay();
            int i = shownColumns.IndexOf(c);
            if (i >= 0) dgv.AutoResizeColumn(i, DataGridViewAutoSizeColumnMode.AllCells);
        }

        void RefreshDisplay()
        {
            if (refreshing) return;
            refreshing = true;
            try
            {
                if (layoutDirty) RebuildColumns();
                var keepRow = activeRow; var keepCol = activeColumn;
                var sel = allRows.Where(r => r.selected).ToList();
                if (dgv.RowCount != ShownRowCount)
                {
                    if (dgv.IsCurrentCellInEditMode) { try { dgv.EndEdit(); } catch (Exception) { } }
                    dgv.RowCount = ShownRowCount;
                }
                selectionSyncing = true;
                try
                {
                    dgv.ClearSelection();
                    foreach (var r in sel)
                        if (r.visibleIndex >= 0 && r.visibleIndex < dgv.RowCount) { r.selected = true; dgv.Rows[r.visibleIndex].Selected = true; }
                }
                catch (Exception) { }
                finally { selectionSyncing = false; }
                activeRow = keepRow; activeColumn = keepCol;
                MoveDgvToActive();
                UpdateSummaries();
                dgv.Invalidate();
            }
            finally { refreshing = false; }
        }

        bool moving;
        void MoveDgvToActive()
        {
            if (moving || dgv.RowCount != visibleRows.Count) return;
            var r = activeRow;
            if (r == null || r.visibleIndex < 0 || r.visibleIndex >= dgv.RowCount) return;
            var col = activeColumn ?? FirstShownColumn();
            int ci = col == null ? -1 : shownColumns.IndexOf(col);
            if (ci < 0 || ci >= dgv.ColumnCount || !dgv.Columns[ci].Visible)
            {
                // a cell of a hidden column stays the active cell; the DataGridView, which can't show it, stays in its row
                if (ci >= 0 && dgv.CurrentCell != null && dgv.CurrentCell.RowIndex == r.visibleIndex) return;
                ci = -1;
                foreach (DataGridViewColumn c in dgv.Columns) if (c.Visible) { ci = c.Index; break; }
            }
            if (ci < 0) return;
            var target = dgv.Rows[r.visibleIndex].Cells[ci];
            if (dgv.CurrentCell == target) return;
            moving = true;
            try { dgv.CurrentCell = target; }
            catch (Exception) { }
            finally { moving = false; }
            activeRow = r;
            if (shownColumns.Contains(col)) activeColumn = col;
        }

        bool MoveTo(DataGridViewCell cur, int dRow, int dCol)
        {
            if (cur == null) return false;
            if (dgv.IsCurrentCellInEditMode && !dgv.EndEdit()) return false;
            if (activeColumn == null) TrackCurrent(false); // a deactivated cell is where the move starts and, with no cell that way, stays active
            int ri = cur.RowIndex, ci = cur.ColumnIndex;
            if (dRow != 0)
            {
                ri += dRow;
                if (ri < 0 || ri >= dgv.RowCount) return false;
            }
            else
            {
                var cols = dgv.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).ToList();
                int p = cols.FindIndex(c => c.Index == ci) + dCol;
                if (p >= cols.Count) { p = 0; ri++; }
                if (p < 0) { p = cols.Count - 1; ri--; }
                if (ri < 0 || ri >= dgv.RowCount || cols.Count == 0) return false;
                ci = cols[p].Index;
            }
            try { dgv.CurrentCell = dgv.Rows[ri].Cells[ci]; } catch (Exception) { return false; }
            return true;
        }

        bool ColumnReadOnly(UltraGridColumn c)
        {
            var o = layout.Override;
            if (o.AllowUpdate == DefaultableBoolean.False) return true;
            return c.CellActivation != Activation.AllowEdit || (c.dataColumn != null && c.dataColumn.ReadOnly);
        }

        /// <summary>Whether the user may edit the cell: the layout, column, row and cell activations together.</summary>
        bool CanEdit(UltraGridCell cell)
        {
            if (layout.Override.AllowUpdate == DefaultableBoolean.False) return false;
            if (cell.IgnoreRowColActivation) return cell.Activation == Activation.AllowEdit;
            return !ColumnReadOnly(cell.Column) && cell.Row.Activation == Activation.AllowEdit && cell.Activation == Activation.AllowEdit;
        }

        static bool IsCheckColumn(UltraGridColumn c)
        {
            return c.Style == ColumnStyle.CheckBox || c.Style == ColumnStyle.TriStateCheckBox
                || (c.Style == ColumnStyle.Default && c.DataType == typeof(bool) && c.ValueListObject == null);
        }

        void RebuildColumns()
        {
            layoutDirty = false;
            var o = layout.Override;
            if (dgv.IsCurrentCellInEditMode) { try { dgv.EndEdit(); } catch (Exception) { } }
            shownColumns = Band0.Columns.List.ToList();
            dgv.RowCount = 0;
            dgv.Columns.Clear();
            bool fill = layout.AutoFitStyle == AutoFitStyle.ResizeAllColumns;
            bool sortable = o.HeaderClickAction == HeaderClickAction.SortSingle || o.HeaderClickAction == HeaderClickAction.SortMulti
                || o.HeaderClickAction == HeaderClickAction.ExternalSortSingle || o.HeaderClickAction == HeaderClickAction.ExternalSortMulti;
            foreach (var c in shownColumns)
            {
                DataGridViewColumn gc;
                var vl = c.ValueListObject;
                if (IsCheckColumn(c)) gc = new DataGridViewCheckBoxColumn { ThreeState = c.Style == ColumnStyle.TriStateCheckBox };
                else if (c.Style == ColumnStyle.Button || c.Style == ColumnStyle.EditButton) gc = new DataGridViewButtonColumn();
                // a date column styled as a drop-down without a list of its own is a date drop-down: its cell edits the date
                else if ((vl != null && c.Style != ColumnStyle.Edit) || (c.DataType != typeof(DateTime) && (c.Style == ColumnStyle.DropDown || c.Style == ColumnStyle.DropDownList || c.Style == ColumnStyle.DropDownValidate)))
                    gc = new DataGridViewComboBoxColumn { DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing, FlatStyle = FlatStyle.Flat }; // the editor gets each cell's list
                else
                {
                    var tc = new DataGridViewTextBoxColumn();
                    if (c.DataType == typeof(DateTime) && string.IsNullOrEmpty(c.MaskInput)) tc.CellTemplate = new DateCell();
                    if (c.MaxLength > 0) tc.MaxInputLength = c.MaxLength;
                    var t = c.DataType;
                    if (t != typeof(string) && t != typeof(object) && !t.IsArray) tc.ValueType = t;
                    gc = tc;
                }
                gc.Name = c.Key;
                gc.HeaderText = c.Header.Caption;
                gc.DefaultCellStyle.NullValue = gc is DataGridViewCheckBoxColumn ? (object)false : "";
                gc.DefaultCellStyle.DataSourceNullValue = DBNull.Value;
                if (!string.IsNullOrEmpty(c.Format)) gc.DefaultCellStyle.Format = c.Format;
                var ca = c.CellAppearanceOrNull;
                if (ca != null && ca.TextHAlign != HAlign.Default) gc.DefaultCellStyle.Alignment = Align(ca.TextHAlign);
                if (c.Header.HasAppearance && c.Header.Appearance.TextHAlign != HAlign.Default) gc.HeaderCell.Style.Alignment = Align(c.Header.Appearance.TextHAlign);
                gc.ReadOnly = o.CellClickAction == CellClickAction.RowSelect || o.CellClickAction == CellClickAction.CellSelect;
                gc.SortMode = sortable ? DataGridViewColumnSortMode.Programmatic : DataGridViewColumnSortMode.NotSortable;
                gc.MinimumWidth = Math.Max(2, c.MinWidth);
                gc.Width = Math.Max(gc.MinimumWidth, c.Width);
                gc.Visible = !c.Hidden;
                gc.Frozen = false;
                if (fill) { gc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill; gc.FillWeight = Math.Max(1, c.Width); }
                dgv.Columns.Add(gc);
            }
            // Mono's DataGridView keeps its first scrolled column's index when its columns are replaced; past the last column its paint fails
            var firstCol = typeof(DataGridView).GetField("first_col_index", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
            if (firstCol != null && (int)firstCol.GetValue(dgv) >= dgv.ColumnCount) firstCol.SetValue(dgv, 0);
            int pos = 0;
            foreach (var c in shownColumns.OrderBy(x => x.Header.VisiblePosition).ThenBy(x => x.Index))
            {
                try { dgv.Columns[shownColumns.IndexOf(c)].DisplayIndex = pos++; } catch (Exception) { }
            }
            foreach (var c in shownColumns)
            {
                var gc = dgv.Columns[shownColumns.IndexOf(c)];
                if (c.SortIndicator == SortIndicator.Ascending) gc.HeaderCell.SortGlyphDirection = SortOrder.Ascending;
                else if (c.SortIndicator == SortIndicator.Descending) gc.HeaderCell.SortGlyphDirection = SortOrder.Descending;
            }
            dgv.RowHeadersVisible = o.RowSelectors != DefaultableBoolean.False;
            dgv.ColumnHeadersVisible = Band0.ColHeadersVisible;
            dgv.SelectionMode = o.CellClickAction == CellClickAction.RowSelect ? DataGridViewSelectionMode.FullRowSelect : DataGridViewSelectionMode.RowHeaderSelect;
            dgv.MultiSelect = o.SelectTypeRow != SelectType.Single && o.SelectTypeRow != SelectType.SingleAutoDrag && o.SelectTypeRow != SelectType.None;
            dgv.StandardTab = layout.TabNavigation != TabNavigation.NextCell;
            dgv.EditMode = o.CellClickAction == CellClickAction.Edit || o.CellClickAction == CellClickAction.EditAndSelectText
                ? DataGridViewEditMode.EditOnEnter : DataGridViewEditMode.EditOnKeystrokeOrF2;
            var sa = o.SelectedRowAppearance;
            if (sa != null && !sa.BackColor.IsEmpty) dgv.DefaultCellStyle.SelectionBackColor = sa.BackColor;
            if (sa != null && !sa.ForeColor.IsEmpty) dgv.DefaultCellStyle.SelectionForeColor = sa.ForeColor;
            var la = layout.Appearance;
            if (la != null && !la.BackColor.IsEmpty && la.BackColor.A == 255) dgv.BackgroundColor = la.BackColor;
            // With CaptionVisible left at Default the caption stays hidden here, unlike
            // Infragistics, which shows a non-empty Text as the grid's caption unless
            // CaptionVisible is set to False.
            captionLabel.Visible = layout.CaptionVisible != DefaultableBoolean.False && !string.IsNullOrEmpty(Text) && layout.CaptionVisible == DefaultableBoolean.True;
        }

        static DataGridViewContentAlignment Align(HAlign h)
        {
            return h == HAlign.Center ? DataGridViewContentAlignment.MiddleCenter : h == HAlign.Right ? DataGridViewContentAlignment.MiddleRight : DataGridViewContentAlignment.MiddleLeft;
        }

        void UpdateSummaries()
        {
            var s = Band0.Summaries;
            summaryLabel.Visible = s.Count > 0;
            if (s.Count == 0) return;
            var rows = visibleRows;
            // All summaries here share one label below the grid, joined by spaces. Infragistics
            // draws each summary in the band's summary footer, by default beneath the column it
            // sums.
            summaryLabel.Text = string.Join("   ", s.Cast<SummarySettings>().Select(x => x.Text(rows)).ToArray());
        }

        // ---- DataGridView glue --------------------------------------------------------------------
        UltraGridRow RowAt(int i) { return i >= 0 && i < visibleRows.Count ? visibleRows[i] : null; }
        UltraGridColumn ColAt(int i) { return i >= 0 && i < shownColumns.Count ? shownColumns[i] : null; }
        UltraGridCell CellAt(int r, int c)
        {
            var row = RowAt(r); var col = ColAt(c);
            return row == null || col == null ? null : row.Cells[col];
        }

        void HookGrid()
        {
            dgv.CellValueNeeded += (s, e) =>
            {
                var row = RowAt(e.RowIndex); var col = ColAt(e.ColumnIndex);
                if (row == null || col == null) return;
                object v = GetCellValue(row, col);
                var gc = dgv.Columns[e.ColumnIndex];
                if (gc is DataGridViewCheckBoxColumn) e.Value = AsBool(v);
                else if (gc is DataGridViewComboBoxColumn) e.Value = FormatValue(row.Cells[col], v);
                else e.Value = v;
            };
            dgv.CellValuePushed += (s, e) =>
            {
                var cell = CellAt(e.RowIndex, e.ColumnIndex);
                if (cell == null) return;
                object v = e.Value;
                var gc = dgv.Columns[e.ColumnIndex];
                object old = GetCellValue(cell.Row, cell.Column);
                if (SameValue(old, v, gc)) return;
                if (gc is DataGridViewComboBoxColumn)
                {
                    string text = Convert.ToString(v);
                    var it = cell.ValueListObject == null ? null : cell.ValueListObject.ValueListItems.Cast<ValueListItem>().FirstOrDefault(x => x.DisplayText == text);
                    v = it != null ? it.DataValue : (string.IsNullOrEmpty(text) ? null : text);
                }
                // a number cleared from a decimal mask reads as an untouched cell, not as the empty value that shows the point
                else if ("".Equals(v) && !"".Equals(old) && (cell.Column.MaskInput ?? "").Contains(".")) v = null;
                SetCellValue(cell, v, true);
            };
            dgv.CellFormatting += (s, e) =>
            {
                var row = RowAt(e.RowIndex); var col = ColAt(e.ColumnIndex);
                if (row == null || col == null) return;
                var gc = dgv.Columns[e.ColumnIndex];
                if (!(gc is DataGridViewCheckBoxColumn) && !(gc is DataGridViewComboBoxColumn))
                {
                    e.Value = FormatValue(row.Cells[col], GetCellValue(row, col));
                    e.FormattingApplied = true;
                }
                var o = layout.Override;
                var cell = row.Cells[col];
                Color back = CellBackColor(cell, e.RowIndex % 2 == 1);
                Color fore = Pick(a => a.ForeColor, cell.AppearanceOrNull, row.AppearanceOrNull, col.CellAppearanceOrNull, o.RowAppearance, o.CellAppearance);
                if (!back.IsEmpty && back.A == 255) e.CellStyle.BackColor = back;
                if (!fore.IsEmpty) e.CellStyle.ForeColor = fore;
                var fa = cell.AppearanceOrNull ?? row.AppearanceOrNull;
                if (fa != null)
                {
                    var f = fa.FontData.Apply(e.CellStyle.Font ?? dgv.Font);
                    if (f != null) e.CellStyle.Font = f;
                }
            };
            dgv.DataError += (s, e) =>
            {
                e.ThrowException = false;
                var cell = CellAt(e.RowIndex, e.ColumnIndex);
                var cde = new CellDataErrorEventArgs(false);
                if (CellDataError != null) CellDataError(this, cde);
                if (cde.RaiseErrorEvent)
                {
                    string msg = "Unable to update the data value: " + (e.Exception == null ? "invalid value" : e.Exception.Message);
                    var ee = new ErrorEventArgs(ErrorType.Data, msg, new DataErrorInfo(e.Exception, dgv.EditingControl == null ? null : dgv.EditingControl.Text, cell == null ? null : cell.Row, cell, DataErrorSource.CellUpdate, msg));
                    if (Error != null) Error(this, ee);
                    if (!ee.Cancel) MessageBox.Show(ee.ErrorText, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                if (cde.RestoreOriginalValue || !cde.StayInEditMode) { try { dgv.CancelEdit(); } catch (Exception) { } e.Cancel = false; }
                else e.Cancel = true;
            };
            dgv.CurrentCellChanged += (s, e) =>
            {
                if (moving || refreshing) { TrackCurrent(false); return; }
                TrackCurrent(true);
            };
            dgv.SelectionChanged += (s, e) =>
            {
                if (selectionSyncing || refreshing) return;
                SyncSelection();
                if (AfterSelectChange != null) AfterSelectChange(this, new AfterSelectChangeEventArgs(typeof(UltraGridRow)));
            };
            dgv.CellDoubleClick += (s, e) => DoubleClicked(e.RowIndex, e.ColumnIndex);
            dgv.CellMouseDown += (s, e) =>
            {
                lastClickCell = e.RowIndex >= 0 && e.ColumnIndex >= 0 && e.Clicks == 1 ? dgv.Rows[e.RowIndex].Cells[e.ColumnIndex] : null;
                lastClickTime = Environment.TickCount;
            };
            dgv.RowHeaderMouseDoubleClick += (s, e) =>
            {
                var row = RowAt(e.RowIndex);
                if (row != null && DoubleClickRow != null) DoubleClickRow(this, new DoubleClickRowEventArgs(row));
            };
            dgv.CellMouseClick += (s, e) =>
            {
                // A click on a list cell's drop-down button opens its list (Mono's combo cell does so only while edited).
                if (e.Button != MouseButtons.Left || e.RowIndex < 0 || e.ColumnIndex < 0 || !(dgv.Columns[e.ColumnIndex] is DataGridViewComboBoxColumn)) return;
                var cur = dgv.CurrentCell;
                if (cur == null || cur.RowIndex != e.RowIndex || cur.ColumnIndex != e.ColumnIndex) return;
                if (e.X < dgv.Columns[e.ColumnIndex].Width - SystemInformation.VerticalScrollBarWidth) return;
                if (!dgv.IsCurrentCellInEditMode && !dgv.BeginEdit(false)) return;
                var combo = dgv.EditingControl as ComboBox;
                if (combo != null && !combo.DroppedDown) combo.DroppedDown = true;
            };
            dgv.CellContentClick += (s, e) =>
            {
                var cell = CellAt(e.RowIndex, e.ColumnIndex);
                // A check box click is committed at once (as the grid's check box cells do), then CellChange follows.
                if (cell != null && dgv.Columns[e.ColumnIndex] is DataGridViewCheckBoxColumn && IsHandleCreated)
                    BeginInvoke(new MethodInvoker(() =>
                    {
                        if (!dgv.IsCurrentCellInEditMode || dgv.CurrentCell == null || dgv.CurrentCell.RowIndex != e.RowIndex || dgv.CurrentCell.ColumnIndex != e.ColumnIndex) return;
                        object before = GetCellValue(cell.Row, cell.Column);
                        dgv.EndEdit();
                        if (!Equals(before, GetCellValue(cell.Row, cell.Column)) && CellChange != null) CellChange(this, new CellEventArgs(cell));
                    }));
                if (cell != null && dgv.Columns[e.ColumnIndex] is DataGridViewButtonColumn && ClickCellButton != null)
                    ClickCellButton(this, new CellEventArgs(cell));
            };
            dgv.CurrentCellDirtyStateChanged += (s, e) =>
            {
                var cur = dgv.CurrentCell;
                if (cur == null || !dgv.IsCurrentCellDirty) return;
                var gc = dgv.Columns[cur.ColumnIndex];
                if (gc is DataGridViewCheckBoxColumn)
                {
                    var cell = CellAt(cur.RowIndex, cur.ColumnIndex);
                    dgv.CommitEdit(DataGridViewDataErrorContexts.Commit);
                    if (cell != null && CellChange != null) CellChange(this, new CellEventArgs(cell));
                }
            };
            dgv.CellBeginEdit += (s, e) =>
            {
                editorReady = false;
                var cell = CellAt(e.RowIndex, e.ColumnIndex);
                if (cell == null || !CanEdit(cell)) { e.Cancel = true; return; }
                if (BeforeEnterEditMode != null)
                {
                    var ce = new CancelEventArgs();
                    BeforeEnterEditMode(this, ce);
                    if (ce.Cancel) { e.Cancel = true; return; }
                }
            };
            dgv.EditingControlShowing += (s, e) =>
            {
                var ctl = e.Control;
                if (ctl != null && hookedEditors.Add(ctl))
                {
                    ctl.TextChanged += (s2, e2) =>
                    {
                        if (!dgv.IsCurrentCellInEditMode || dgv.EditingControl != ctl || ctl is ComboBox || fillingEditor) return;
                        var cur = dgv.CurrentCell;
                        var cell = cur == null ? null : CellAt(cur.RowIndex, cur.ColumnIndex);
                        if (cell != null && CellChange != null) CellChange(this, new CellEventArgs(cell));
                    };
                    // Keys typed into the cell editor reach the grid's key events (the editor does not pass them on itself).
                    ctl.KeyDown += (s2, e2) => { OnKeyDown(e2); EditKey(e2); dgv.HandedOn(e2); };
                    ctl.KeyPress += (s2, e2) => { OnKeyPress(e2); dgv.HandedOn(e2); };
                    ctl.KeyUp += (s2, e2) => { OnKeyUp(e2); dgv.HandedOn(e2); };
                    // A double click on the cell being edited reaches the editor, not the DataGridView; so does the
                    // second click of one whose first click opened the editor.
                    ctl.MouseDown += (s2, e2) =>
                    {
                        var cur = dgv.CurrentCell;
                        if (cur == null || dgv.EditingControl != ctl || e2.Button != MouseButtons.Left) return;
                        bool second = e2.Clicks == 2 || (cur == lastClickCell && Environment.TickCount - lastClickTime <= SystemInformation.DoubleClickTime);
                        lastClickCell = null;
                        if (second) DoubleClicked(cur.RowIndex, cur.ColumnIndex);
                    };
                    var combo = ctl as ComboBox;
                    if (combo != null)
                    {
                        bool movedInList = false;
                        combo.DropDownClosed += (s2, e2) =>
                        {
                            if (movedInList) { movedInList = false; ListPicked(combo); }
                            var cur = dgv.CurrentCell;
                            var cell = cur == null ? null : CellAt(cur.RowIndex, cur.ColumnIndex);
                            if (cell != null && AfterCellListCloseUp != null) AfterCellListCloseUp(this, new CellEventArgs(cell));
                        };
                        // Mono's combo editor tells the DataGridView nothing of a pick (mouse or keyboard); a move in the
                        // dropped-down list is the pick once the list closes.
                        combo.SelectedIndexChanged += (s2, e2) =>
                        {
                            if (!combo.DroppedDown) ListPicked(combo);
                            else if (!fillingEditor) movedInList = true;
                        };
                    }
                }
                var editCur = dgv.CurrentCell;
                var editCell = editCur == null ? null : CellAt(editCur.RowIndex, editCur.ColumnIndex);
                if (ctl is ComboBox && editCell != null) FillListEditor((ComboBox)ctl, editCell);
                editorReady = true;
                var tb = ctl as TextBox;
                if (tb != null && layout.Override.CellClickAction == CellClickAction.EditAndSelectText) tb.SelectAll();
                if (AfterEnterEditMode != null) AfterEnterEditMode(this, EventArgs.Empty);
            };
            dgv.CellValidating += (s, e) =>
            {
                // An edit left with its list down (Tab, a move, ExitEditMode) closes the list first: a move in it is the pick.
                var list = dgv.EditingControl as ComboBox;
                if (list != null && list.DroppedDown && dgv.IsCurrentCellInEditMode) list.DroppedDown = false;
                if (!dgv.IsCurrentCellInEditMode || BeforeExitEditMode == null) return;
                var be = new BeforeExitEditModeEventArgs(false, false);
                BeforeExitEditMode(this, be);
                if (be.Cancel) e.Cancel = true;
            };
            dgv.CellEndEdit += (s, e) => { editorReady = false; if (AfterExitEditMode != null) AfterExitEditMode(this, EventArgs.Empty); };
            dgv.ColumnHeaderMouseClick += (s, e) =>
            {
                var o = layout.Override;
                var col = ColAt(e.ColumnIndex);
                if (col == null || dgv.Columns[e.ColumnIndex].SortMode == DataGridViewColumnSortMode.NotSortable) return;
                var next = col.SortIndicator == SortIndicator.Ascending ? SortIndicator.Descending : SortIndicator.Ascending;
                if (o.HeaderClickAction == HeaderClickAction.SortMulti && (ModifierKeys & Keys.Control) != 0) col.SortIndicator = next;
                else Band0.SortedColumns.SetOnly(col, next);
                foreach (DataGridViewColumn gc in dgv.Columns)
                {
                    var c = ColAt(gc.Index);
                    gc.HeaderCell.SortGlyphDirection = c == null || c.SortIndicator == SortIndicator.None || c.SortIndicator == SortIndicator.Disabled ? SortOrder.None
                        : c.SortIndicator == SortIndicator.Ascending ? SortOrder.Ascending : SortOrder.Descending;
                }
                Sync(); RefreshDisplay();
            };
            dgv.KeyDown += (s, e) =>
            {
                OnKeyDown(e);
                if (EditKey(e)) return;
                if (e.Handled || e.KeyCode != Keys.Delete || dgv.IsCurrentCellInEditMode) return;
                if (layout.Override.AllowDelete == DefaultableBoolean.False) return;
                var rows = Selected.Rows.Cast<UltraGridRow>().ToArray();
                if (rows.Length > 0) { e.Handled = true; DeleteRows(rows, true); }
            };
            dgv.KeyPress += (s, e) => OnKeyPress(e);
            dgv.KeyUp += (s, e) => OnKeyUp(e);
            dgv.Click += (s, e) => OnClick(e);
            dgv.DoubleClick += (s, e) => OnDoubleClick(e);
            dgv.MouseDown += (s, e) => OnMouseDown(Shift(e));
            dgv.MouseUp += (s, e) => OnMouseUp(Shift(e));
            dgv.MouseMove += (s, e) => OnMouseMove(Shift(e));
            dgv.MouseClick += (s, e) => OnMouseClick(Shift(e));
            dgv.MouseDoubleClick += (s, e) => OnMouseDoubleClick(Shift(e));
            dgv.MouseEnter += (s, e) => OnMouseEnter(e);
            dgv.MouseLeave += (s, e) => OnMouseLeave(e);
            dgv.MouseHover += (s, e) => OnMouseHover(e);
            dgv.GotFocus += (s, e) => OnGotFocus(e);
            dgv.LostFocus += (s, e) => OnLostFocus(e);
        }

        /// <summary>F2 puts the active cell in edit mode; F4 opens a list cell's list.</summary>
        bool EditKey(KeyEventArgs e)
        {
            if (e.Handled || e.Modifiers != Keys.None || dgv.CurrentCell == null) return false;
            if (e.KeyCode == Keys.F2 && !dgv.IsCurrentCellInEditMode)
            {
                e.Handled = true;
                PerformAction(UltraGridAction.EnterEditMode);
            }
            else if (e.KeyCode == Keys.F4 && dgv.Columns[dgv.CurrentCell.ColumnIndex] is DataGridViewComboBoxColumn)
            {
                e.Handled = true;
                if (!dgv.IsCurrentCellInEditMode) PerformAction(UltraGridAction.EnterEditMode);
                var combo = dgv.EditingControl as ComboBox;
                if (combo != null && !combo.DroppedDown) combo.DroppedDown = true;
            }
            return e.Handled;
        }

        void DoubleClicked(int rowIndex, int columnIndex)
        {
            var row = RowAt(rowIndex);
            if (row == null) return;
            var cell = CellAt(rowIndex, columnIndex);
            if (cell != null && DoubleClickCell != null) DoubleClickCell(this, new DoubleClickCellEventArgs(cell));
            if (DoubleClickRow != null) DoubleClickRow(this, new DoubleClickRowEventArgs(row));
        }

        /// <summary>Gives the combo editor the cell's own list (else the column's) and selects the cell's text.</summary>
        void FillListEditor(ComboBox combo, UltraGridCell cell)
        {
            bool was = fillingEditor;
            fillingEditor = true;
            try
            {
                combo.Items.Clear();
                combo.Items.Add("");
                var vl = cell.ValueListObject;
                if (vl != null)
                    foreach (ValueListItem it in vl.ValueListItems) if (!combo.Items.Contains(it.DisplayText)) combo.Items.Add(it.DisplayText);
                if (cell.Column.Style == ColumnStyle.DropDown) combo.DropDownStyle = ComboBoxStyle.DropDown;
                string text = FormatValue(cell, GetCellValue(cell.Row, cell.Column));
                combo.SelectedIndex = combo.Items.IndexOf(text);
                if (combo.SelectedIndex < 0 && combo.DropDownStyle == ComboBoxStyle.DropDown) combo.Text = text;
            }
            finally { fillingEditor = was; }
        }

        /// <summary>A pick in a cell's list commits it, makes the cell the active one and raises CellListSelect, then CellChange.</summary>
        void ListPicked(ComboBox combo)
        {
            if (!editorReady || fillingEditor || dgv.EditingControl != combo || !dgv.IsCurrentCellInEditMode) return;
            var cur = dgv.CurrentCell;
            var cell = cur == null ? null : CellAt(cur.RowIndex, cur.ColumnIndex);
            if (cell == null) return;
            activeRow = cell.Row; activeColumn = cell.Column;
            dgv.CommitEdit(DataGridViewDataErrorContexts.Commit);
            if (CellListSelect != null) CellListSelect(this, new CellEventArgs(cell));
            if (CellChange != null) CellChange(this, new CellEventArgs(cell));
        }

        /// <summary>The back colour a cell shows: its own appearance's, else its row's, its column's, then the layout's.</summary>
        internal Color CellBackColor(UltraGridCell cell, bool alternate)
        {
            var o = layout.Override;
            return Pick(a => a.BackColor, cell.AppearanceOrNull, cell.Row.AppearanceOrNull, cell.Column.CellAppearanceOrNull,
                alternate ? o.RowAlternateAppearance : null, o.RowAppearance, o.CellAppearance);
        }

        static Color Pick(Func<AppearanceBase, Color> get, params AppearanceBase[] list)
        {
            foreach (var a in list) if (a != null && !get(a).IsEmpty) return get(a);
            return Color.Empty;
        }

        MouseEventArgs Shift(MouseEventArgs e) { return new MouseEventArgs(e.Button, e.Clicks, e.X + dgv.Left, e.Y + dgv.Top, e.Delta); }

        void TrackCurrent(bool fire)
        {
            var cur = dgv.CurrentCell;
            if (cur == null) return;
            var row = RowAt(cur.RowIndex); var col = ColAt(cur.ColumnIndex);
            if (row == null) return;
            bool rowChanged = row != activeRow, cellChanged = rowChanged || col != activeColumn;
            activeRow = row; activeColumn = col;
            if (!fire) return;
            if (rowChanged && AfterRowActivate != null) AfterRowActivate(this, EventArgs.Empty);
            if (cellChanged && AfterCellActivate != null) AfterCellActivate(this, EventArgs.Empty);
        }

        /// <summary>Gives the forms around the grid the key's preview (their KeyPreview).</summary>
        internal bool PreviewKey(ref Message m) { return ProcessKeyPreview(ref m); }

        /// <summary>Enter goes to the grid's KeyDown, then ends the edit (not one the KeyDown opened on another cell),
        /// then goes to its KeyPress (it does not move to the next row).</summary>
        internal bool HandleEnter(Keys keyData)
        {
            var e = new KeyEventArgs(keyData);
            var cell = dgv.CurrentCell;
            OnKeyDown(e);
            if (!e.Handled && dgv.IsCurrentCellInEditMode && dgv.CurrentCell == cell) dgv.EndEdit();
            if (!e.SuppressKeyPress) OnKeyPress(new KeyPressEventArgs('\r'));
            return true;
        }

        /// <summary>A date cell: the digits typed in its mask are the date they spell, "10012027" 10/01/2027.</summary>
        class DateCell : DataGridViewTextBoxCell
        {
            public override object ParseFormattedValue(object value, DataGridViewCellStyle style, TypeConverter formattedConverter, TypeConverter valueConverter)
            {
                var text = value as string;
                var grid = DataGridView == null ? null : DataGridView.Parent as UltraGrid;
                if (grid != null && !string.IsNullOrEmpty(text) && text.All(char.IsDigit)) value = MaskedText(grid.ColAt(ColumnIndex), text, false);
                return base.ParseFormattedValue(value, style, formattedConverter, valueConverter);
            }
        }

        class GridView : DataGridView
        {
            readonly UltraGrid owner;
            public GridView(UltraGrid owner)
            {
                this.owner = owner;
                VirtualMode = true;
                AllowUserToAddRows = false;
                AllowUserToDeleteRows = false;
                AllowUserToResizeRows = false;
                RowHeadersWidth = 20;
                BackgroundColor = SystemColors.Window;
                BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            }
            protected override bool ProcessDialogKey(Keys keyData)
            {
                if ((keyData & Keys.KeyCode) == Keys.Enter && IsCurrentCellInEditMode) return owner.HandleEnter(keyData);
                // Mono's DataGridView moves by Tab here, before any key event (the editor and the grid take Tab for no
                // input key): Tab goes by the form's KeyPreview and the grid's KeyDown first, and ends there when the
                // KeyDown handled it or took the focus out of the grid.
                if ((keyData & Keys.KeyCode) == Keys.Tab)
                {
                    var m = Message.Create(Handle, 0x100, (IntPtr)(int)Keys.Tab, IntPtr.Zero);
                    var e = new KeyEventArgs(keyData);
                    if (owner.PreviewKey(ref m)) return true;
                    owner.OnKeyDown(e);
                    if (e.Handled || !ContainsFocus) return true;
                }
                return base.ProcessDialogKey(keyData);
            }
            // Mono's DataGridView drops the cell's text editor as the focus leaves it, and the grid around it (a container
            // whose active control that editor was) then selects its next control, the DataGridView, taking the focus back
            // (Tab to OK from a typed cell stayed in the grid): the DataGridView is no tab stop meanwhile.
            protected override void OnLeave(EventArgs e)
            {
                TabStop = false;
                try { base.OnLeave(e); } finally { TabStop = true; }
            }
            // Mono's DataGridView hands a key sent to it while a cell is edited on to the editor, then raises the
            // key's event itself too: the grid raises it once, from the editor (or from the preview below, which
            // then leaves the DataGridView nothing to do: the key moved the cell once).
            bool handing;
            EventArgs handedOn;
            static readonly EventArgs previewed = new EventArgs();
            protected override bool ProcessKeyEventArgs(ref Message m)
            {
                bool was = handing;
                handing = true; handedOn = null;
                try { return base.ProcessKeyEventArgs(ref m); }
                finally { handing = was; handedOn = null; }
            }
            internal void HandedOn(EventArgs e) { if (handing) handedOn = e; }
            // Mono's DataGridView hands a key its cell editor wants straight to the editor, past the form's KeyPreview
            // (F5 pressed in an edited cell never reached the form's KeyDown): such a key goes by the form first.
            // A moving key the editor leaves to the DataGridView (arrows, pages, Tab, Escape) it takes at once, past the
            // form and the grid's KeyDown: such a key goes by both first and moves the cell only when left unhandled.
            static readonly Keys[] movingKeys = { Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Tab, Keys.Escape };
            protected override bool ProcessKeyPreview(ref Message m)
            {
                var editor = EditingControl as IDataGridViewEditingControl;
                if (m.Msg != 0x100 || !IsCurrentCellInEditMode || editor == null) return base.ProcessKeyPreview(ref m);
                HandedOn(previewed); // the editor's own KeyDown replaces this when the key goes on to it
                var keyData = (Keys)m.WParam.ToInt32() | ModifierKeys;
                if (editor.EditingControlWantsInputKey(keyData, false)) return owner.PreviewKey(ref m);
                if (Array.IndexOf(movingKeys, keyData) < 0) return base.ProcessKeyPreview(ref m);
                if (owner.PreviewKey(ref m)) return true;
                var e = new KeyEventArgs(keyData);
                owner.OnKeyDown(e);
                if (!e.Handled) ProcessDataGridViewKey(e);
                return true;
            }
            protected override void OnKeyDown(KeyEventArgs e)
            {
                if (handedOn == previewed) e.Handled = true;
                else if (handedOn is KeyEventArgs)
                {
                    // as the DataGridView does after the event, unless the grid's KeyDown handled the key or it is a list
                    // editor's Up or Down (which pick its items)
                    bool listKey = EditingControl is ComboBox && (e.KeyCode == Keys.Up || e.KeyCode == Keys.Down);
                    e.Handled = ((KeyEventArgs)handedOn).Handled || listKey || ProcessDataGridViewKey(e);
                }
                else base.OnKeyDown(e);
            }
            protected override void OnKeyPress(KeyPressEventArgs e)
            {
                var k = handedOn as KeyPressEventArgs;
                if (k != null) e.Handled = k.Handled; else base.OnKeyPress(e);
            }
            protected override void OnKeyUp(KeyEventArgs e)
            {
                var k = handedOn as KeyEventArgs;
                if (k != null) e.Handled = k.Handled; else base.OnKeyUp(e);
            }
            // Mono's Tab that meets a hidden column looks for a shown one after it in the row and, finding none (Shift+Tab
            // finds the cell it left), stays: Tab goes to the next (Shift+Tab the previous) shown cell as the grid's own Tab
            // does, past the last one to the next control. A key the grid's KeyDown handled does not move the cell
            // (Mono's OnKeyDown hands it here after the event whatever the event said).
            protected override bool ProcessDataGridViewKey(KeyEventArgs e)
            {
                if (e.KeyCode == Keys.Enter || e.Handled) return true;
                if (e.KeyCode == Keys.Tab && !StandardTab) return owner.PerformAction(e.Shift ? UltraGridAction.PrevCellByTab : UltraGridAction.NextCellByTab);
                return base.ProcessDataGridViewKey(e);
            }
        }
    }

    public enum UpdateMode { OnRowChange, OnCellChange, OnUpdate, OnRowChangeOrLostFocus, OnCellChangeOrLostFocus }
}
