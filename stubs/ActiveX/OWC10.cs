// Stand-in for the Office Web Components spreadsheet ActiveX control (OWC10 and its Windows Forms
// wrapper AxOWC10.AxSpreadsheet), which cannot be had here. The control is a grid that shows the
// cells the code writes, with the fonts, widths and borders it sets. Only the members the code calls.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;

namespace OWC10
{
    public enum XlLineStyle { xlLineStyleNone = -4142, xlContinuous = 1, xlDash = -4115, xlDot = -4118, xlDouble = -4119 }
    public enum XlBorderWeight { xlHairline = 1, xlThin = 2, xlMedium = -4138, xlThick = 4 }

    public interface _Range
    {
        Borders Borders { get; }
    }

    /// <summary>The borders of a range (all its edges at once).</summary>
    public class Borders
    {
        private readonly Range _r;
        internal Borders(Range r) { _r = r; }
        public object LineStyle
        {
            get { return _r.Sheet.GetBorder(_r.Row, _r.Column).Item1; }
            // This stub only records the line style and weight per cell and the grid never draws
            // them, whereas the real spreadsheet draws the border lines.
            set { _r.Sheet.SetBorder(_r.Row, _r.Column, value, null); }
        }
        public object Weight
        {
            get { return _r.Sheet.GetBorder(_r.Row, _r.Column).Item2; }
            set { _r.Sheet.SetBorder(_r.Row, _r.Column, null, value); }
        }
    }

    public class Font
    {
        private readonly Range _r;
        internal Font(Range r) { _r = r; }
        public object Bold
        {
            get { return _r.Sheet.CellFont(_r.Row, _r.Column).Bold; }
            set { _r.Sheet.SetFont(_r.Row, _r.Column, null, Convert.ToBoolean(value)); }
        }
        public object Size
        {
            get { return (double)_r.Sheet.CellFont(_r.Row, _r.Column).SizeInPoints; }
            set { _r.Sheet.SetFont(_r.Row, _r.Column, Convert.ToSingle(value), null); }
        }
    }

    /// <summary>A cell, or the whole sheet (Cells) which indexes to cells.</summary>
    public class Range : _Range
    {
        internal readonly AxOWC10.AxSpreadsheet Sheet;
        internal readonly int Row, Column;
        /// <summary>
        /// This stub never reads _whole, so Cells.Font, Cells.Borders and Cells.ColumnWidth act
        /// only on cell A1 or column A. In the real control, a property set on Cells applies to
        /// every cell.
        /// </summary>
        private readonly bool _whole;

        internal Range(AxOWC10.AxSpreadsheet sheet, int row, int column, bool whole)
        {
            Sheet = sheet; Row = row; Column = column; _whole = whole;
        }

        /// <summary>Cells(row, column); Cells(n) is the n-th cell of the first row.</summary>
        public object this[object Row, object Column = null]
        {
            get { return CellAt(Row, Column); }
            set { CellAt(Row, Column).Value = value; }
        }

        private Range CellAt(object row, object column)
        {
            int r = Convert.ToInt32(row), c;
            if (column == null || column is Missing) { c = this.Column + r - 1; r = this.Row; }
            else { r = this.Row + r - 1; c = this.Column + Convert.ToInt32(column) - 1; }
            return new Range(Sheet, r, c, false);
        }

        public object Value
        {
            get { return Sheet.GetValue(Row, Column); }
            set { Sheet.SetValue(Row, Column, value); }
        }

        public Font Font => new Font(this);
        public Borders Borders => new Borders(this);

        /// <summary>Width in characters.</summary>
        public object ColumnWidth
        {
            get { return Sheet.GetColumnWidth(Column); }
            set { Sheet.SetColumnWidth(Column, Convert.ToDouble(value)); }
        }
    }
}

namespace AxOWC10
{
    public class AxSpreadsheet : UserControl
    {
        private readonly DataGridView _grid;
        private readonly Dictionary<(int, int), object> _values = new Dictionary<(int, int), object>();
        private readonly Dictionary<int, double> _widths = new Dictionary<int, double>();
        private readonly Dictionary<(int, int), Tuple<object, object>> _borders = new Dictionary<(int, int), Tuple<object, object>>();

        public AxSpreadsheet()
        {
            _grid = new DataGridView
            {
                Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
                RowHeadersWidth = 50, CellBorderStyle = DataGridViewCellBorderStyle.Single
            };
            Controls.Add(_grid);
        }

        public OWC10.Range Cells => new OWC10.Range(this, 1, 1, true);

        private DataGridViewCell GridCell(int row, int col)
        {
            while (_grid.Columns.Count < col)
            {
                int n = _grid.Columns.Count + 1;
                string name = ColumnName(n);
                int i = _grid.Columns.Add(name, name);
                _grid.Columns[i].SortMode = DataGridViewColumnSortMode.NotSortable;
                // Here a width in characters becomes pixels at a fixed seven per character plus
                // five. The real control sizes columns from the width of the sheet's standard
                // font.
                _grid.Columns[i].Width = (int)(GetColumnWidth(n) * 7 + 5);
            }
            while (_grid.Rows.Count < row)
            {
                int i = _grid.Rows.Add();
                _grid.Rows[i].HeaderCell.Value = (i + 1).ToString(CultureInfo.InvariantCulture);
            }
            return _grid.Rows[row - 1].Cells[col - 1];
        }

        private static string ColumnName(int col)
        {
            string s = "";
            for (; col > 0; col = (col - 1) / 26) s = (char)('A' + (col - 1) % 26) + s;
            return s;
        }

        internal object GetValue(int row, int col) => _values.TryGetValue((row, col), out var v) ? v : null;

        internal void SetValue(int row, int col, object value)
        {
            _values[(row, col)] = value;
            GridCell(row, col).Value = value == null ? "" : Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        internal System.Drawing.Font CellFont(int row, int col) =>
            row <= _grid.Rows.Count && col <= _grid.Columns.Count ? GridCell(row, col).InheritedStyle.Font : _grid.Font;

        internal void SetFont(int row, int col, float? size, bool? bold)
        {
            var cell = GridCell(row, col);
            var f = cell.InheritedStyle.Font ?? _grid.Font;
            var style = bold.HasValue ? (bold.Value ? FontStyle.Bold : FontStyle.Regular) : f.Style;
            cell.Style.Font = new System.Drawing.Font(f.FontFamily, size ?? f.SizeInPoints, style);
        }

        internal double GetColumnWidth(int col) => _widths.TryGetValue(col, out var w) ? w : 8.43;

        internal void SetColumnWidth(int col, double width)
        {
            _widths[col] = width;
            GridCell(1, col);
            _grid.Columns[col - 1].Width = Math.Max(5, (int)(width * 7 + 5));
        }

        internal Tuple<object, object> GetBorder(int row, int col) =>
            _borders.TryGetValue((row, col), out var b) ? b : Tuple.Create<object, object>(null, null);

        internal void SetBorder(int row, int col, object lineStyle, object weight)
        {
            var b = GetBorder(row, col);
            _borders[(row, col)] = Tuple.Create(lineStyle ?? b.Item1, weight ?? b.Item2);
        }
    }
}
