// Stand-in for Microsoft.Office.Interop.Excel (Excel automation), which cannot be had here.
// Only the members the code calls. A workbook keeps its cells (values and the formatting set on
// them); making the application visible shows the sheets in a window, as Excel would show them.
// ApplicationClass carries the ProgId "Excel.Application" for CreateObject.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Microsoft.Office.Interop.Excel
{
    /// <summary>
    /// Imitates Excel automation in memory: each worksheet keeps only the cells that have been
    /// written or formatted, in a dictionary keyed by row and column. A Range is a rectangle of
    /// 1-based coordinates whose property setters reach every cell through ForEach, creating cells
    /// as they go, while getters read only the top-left cell. Setting Application.Visible to true
    /// rebuilds a window with one tab per sheet of every workbook, showing each sheet's used part
    /// as a read-only grid.
    /// </summary>
    public enum Constants { xlRight = -4152, xlCenter = -4108, xlLeft = -4131, xlSingle = 2 }
    public enum XlBordersIndex { xlEdgeLeft = 7, xlEdgeTop = 8, xlEdgeBottom = 9, xlEdgeRight = 10, xlInsideVertical = 11, xlInsideHorizontal = 12 }
    public enum XlPageOrientation { xlPortrait = 1, xlLandscape = 2 }

    /// <summary>Declared by the code, not used.</summary>
    public interface DataTable { }

    /// <summary>Excel's global members object (upgraded code creates one; none of its members is called).</summary>
    public class Global { }

    public class Application
    {
        private bool _visible;
        private Form _window;

        public Application() { Workbooks = new Workbooks(this); }
        public Workbooks Workbooks { get; }
        public int FixedDecimalPlaces { get; set; }

        public bool Visible
        {
            get { return _visible; }
            set
            {
                _visible = value;
                if (value) ShowWindow();
                else if (_window != null) _window.Hide();
            }
        }

        private void ShowWindow()
        {
            if (_window == null || _window.IsDisposed)
            {
                _window = new Form { Text = "Spreadsheet", Width = 900, Height = 600 };
                _window.Controls.Add(new TabControl { Dock = DockStyle.Fill });
            }
            var tabs = (TabControl)_window.Controls[0];
            tabs.TabPages.Clear();
            foreach (var wb in Workbooks.Items)
                foreach (var ws in wb.Worksheets.Items)
                {
                    var page = new TabPage(ws.Name);
                    page.Controls.Add(ws.ToGrid());
                    tabs.TabPages.Add(page);
                }
            _window.Show();
            _window.BringToFront();
        }
    }

    [ComVisible(true), ProgId("Excel.Application"), Guid("00024500-0000-0000-C000-000000000046")]
    public class ApplicationClass : Application { }

    public class Workbooks
    {
        private readonly Application _app;
        internal readonly List<Workbook> Items = new List<Workbook>();
        internal Workbooks(Application app) { _app = app; }
        public int Count => Items.Count;
        /// <summary>
        /// Excel also accepts a workbook's name here; in this stub a name fails in Convert.ToInt32,
        /// so only a 1-based number works.
        /// </summary>
        public Workbook this[object index] => Items[Convert.ToInt32(index) - 1];

        public Workbook Add(object Template = null)
        {
            var wb = new Workbook(_app);
            Items.Add(wb);
            return wb;
        }
    }

    public class Workbook
    {
        internal Workbook(Application app)
        {
            Application = app;
            Worksheets = new Sheets(this);
            for (int i = 1; i <= 3; i++) Worksheets.Items.Add(new Worksheet(this, "Sheet" + i));
        }
        public Application Application { get; }
        public Sheets Worksheets { get; }
        /// <summary>
        /// Excel clears Saved whenever a workbook changes; in this stub nothing but the caller ever
        /// sets it.
        /// </summary>
        public bool Saved { get; set; }
    }

    public class Sheets
    {
        private readonly Workbook _book;
        internal readonly List<Worksheet> Items = new List<Worksheet>();
        internal Sheets(Workbook book) { _book = book; }
        public int Count => Items.Count;

        public Worksheet this[object index]
        {
            get
            {
                if (index is string name)
                    return Items.First(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase));
                return Items[Convert.ToInt32(index) - 1];
            }
        }
    }

    public class PageSetup
    {
        public XlPageOrientation Orientation { get; set; } = XlPageOrientation.xlPortrait;
    }

    /// <summary>What one cell holds.</summary>
    internal class Cell
    {
        public object Value;
        public double? FontSize;
        public bool Bold;
        public object HAlign, VAlign, NumberFormat;
        public bool WrapText;
        public readonly Dictionary<XlBordersIndex, Border> Borders = new Dictionary<XlBordersIndex, Border>();
    }

    public class Worksheet
    {
        internal const int MaxRows = 1048576, MaxCols = 16384;
        internal readonly Dictionary<(int, int), Cell> CellMap = new Dictionary<(int, int), Cell>();
        internal readonly Dictionary<int, double> ColWidths = new Dictionary<int, double>();
        internal readonly Dictionary<int, double> RowHeights = new Dictionary<int, double>();
        internal readonly List<Range> Merged = new List<Range>();
        internal Range Active;

        internal Worksheet(Workbook book, string name) { Parent = book; Name = name; }
        public Workbook Parent { get; }
        public Application Application => Parent.Application;
        public string Name { get; set; }
        public PageSetup PageSetup { get; } = new PageSetup();
        public bool ProtectContents { get; private set; }
        internal object Password;

        public Range Cells => new Range(this, 1, 1, MaxRows, MaxCols);

        /// <summary>Range("A1"), Range("A1:C3"), Range(cell1, cell2).</summary>
        public Range Range(object Cell1, object Cell2 = null)
        {
            Range a = ToRange(Cell1);
            if (Cell2 == null || Cell2 is Missing) return a;
            Range b = ToRange(Cell2);
            return new Range(this, Math.Min(a.Row1, b.Row1), Math.Min(a.Col1, b.Col1), Math.Max(a.Row2, b.Row2), Math.Max(a.Col2, b.Col2));
        }

        /// <summary>
        /// In Excel, writing to a locked cell of a protected sheet raises an error; this stub only
        /// records the password and the flag, and later writes still go through.
        /// </summary>
        public void Protect(object Password = null, object DrawingObjects = null, object Contents = null, object Scenarios = null, object UserInterfaceOnly = null)
        {
            this.Password = Password;
            ProtectContents = true;
        }

        private Range ToRange(object o)
        {
            if (o is Range r) return r;
            string s = Convert.ToString(o, CultureInfo.InvariantCulture).Replace("$", "");
            string[] parts = s.Split(':');
            var p1 = ParseA1(parts[0]);
            var p2 = parts.Length > 1 ? ParseA1(parts[1]) : p1;
            return new Range(this, p1.Item1, p1.Item2, p2.Item1, p2.Item2);
        }

        private static (int, int) ParseA1(string a1)
        {
            int i = 0, col = 0;
            a1 = a1.Trim().ToUpperInvariant();
            while (i < a1.Length && char.IsLetter(a1[i])) col = col * 26 + (a1[i++] - 'A' + 1);
            return (int.Parse(a1.Substring(i), CultureInfo.InvariantCulture), col);
        }

        internal Cell GetCell(int row, int col, bool create)
        {
            if (!CellMap.TryGetValue((row, col), out var c) && create) CellMap[(row, col)] = c = new Cell();
            return c;
        }

        internal static string ColumnName(int col)
        {
            string s = "";
            for (; col > 0; col = (col - 1) / 26) s = (char)('A' + (col - 1) % 26) + s;
            return s;
        }

        internal string Text(int row, int col)
        {
            var c = GetCell(row, col, false);
            if (c?.Value == null) return "";
            // Unlike Excel, which formats dates by their NumberFormat, this stub shows a DateTime
            // in the current culture's default form, and it reads the format as a .NET format
            // string.
            if (c.NumberFormat is string nf && c.Value is IFormattable f && !(c.Value is DateTime))
                return f.ToString(nf, CultureInfo.CurrentCulture);
            return Convert.ToString(c.Value, CultureInfo.CurrentCulture);
        }

        /// <summary>The used part of the sheet as a read-only grid, with the fonts, alignment and widths set.</summary>
        internal Control ToGrid()
        {
            var grid = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, RowHeadersWidth = 50 };
            int rows = CellMap.Keys.Select(k => k.Item1).DefaultIfEmpty(0).Max();
            int cols = CellMap.Keys.Select(k => k.Item2).DefaultIfEmpty(0).Max();
            for (int c = 1; c <= cols; c++)
            {
                int i = grid.Columns.Add(ColumnName(c), ColumnName(c));
                grid.Columns[i].SortMode = DataGridViewColumnSortMode.NotSortable;
                if (ColWidths.TryGetValue(c, out var w)) grid.Columns[i].Width = (int)(w * 7 + 5);
            }
            if (cols == 0) return grid;
            for (int r = 1; r <= rows; r++)
            {
                int i = grid.Rows.Add();
                grid.Rows[i].HeaderCell.Value = r.ToString(CultureInfo.InvariantCulture);
                for (int c = 1; c <= cols; c++)
                {
                    var cell = GetCell(r, c, false);
                    if (cell == null) continue;
                    var gc = grid.Rows[i].Cells[c - 1];
                    gc.Value = Text(r, c);
                    if (cell.Bold || cell.FontSize.HasValue)
                    {
                        gc.Style.Font = new System.Drawing.Font(grid.Font.FontFamily, (float)(cell.FontSize ?? grid.Font.Size),
                            cell.Bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
                        // as Excel does, the row grows to its largest font
                        grid.Rows[i].Height = Math.Max(grid.Rows[i].Height, gc.Style.Font.Height + 6);
                    }
                    if (cell.HAlign != null)
                    {
                        int h = Convert.ToInt32(cell.HAlign);
                        gc.Style.Alignment = h == (int)Constants.xlRight ? DataGridViewContentAlignment.MiddleRight
                            : h == (int)Constants.xlCenter ? DataGridViewContentAlignment.MiddleCenter : DataGridViewContentAlignment.MiddleLeft;
                    }
                    if (cell.WrapText) gc.Style.WrapMode = DataGridViewTriState.True;
                }
            }
            return grid;
        }
    }

    public class Font
    {
        private readonly Range _r;
        internal Font(Range r) { _r = r; }
        public object Size
        {
            get { return _r.First(false)?.FontSize; }
            set { _r.ForEach(c => c.FontSize = Convert.ToDouble(value)); }
        }
        public object Bold
        {
            get { return _r.First(false)?.Bold ?? false; }
            set { _r.ForEach(c => c.Bold = Convert.ToBoolean(value)); }
        }
    }

    public class Border
    {
        public object LineStyle { get; set; }
        public object Weight { get; set; }
    }

    /// <summary>Borders(xlEdgeTop) of a range; setting one edge sets it on every cell of the range.</summary>
    public class Borders
    {
        private readonly Range _r;
        internal Borders(Range r) { _r = r; }
        public BorderSetter this[XlBordersIndex index] => new BorderSetter(_r, index);
    }

    public class BorderSetter
    {
        private readonly Range _r;
        private readonly XlBordersIndex _i;
        internal BorderSetter(Range r, XlBordersIndex i) { _r = r; _i = i; }
        private Border Get(Cell c) => c.Borders.TryGetValue(_i, out var b) ? b : (c.Borders[_i] = new Border());
        public object LineStyle
        {
            get { var c = _r.First(false); return c != null && c.Borders.TryGetValue(_i, out var b) ? b.LineStyle : null; }
            set { _r.ForEach(c => Get(c).LineStyle = value); }
        }
        public object Weight
        {
            get { var c = _r.First(false); return c != null && c.Borders.TryGetValue(_i, out var b) ? b.Weight : null; }
            set { _r.ForEach(c => Get(c).Weight = value); }
        }
    }

    public class Range
    {
        internal readonly Worksheet Sheet;
        internal readonly int Row1, Col1, Row2, Col2;
        private const int MaxFormattedCells = 100000;

        internal Range(Worksheet sheet, int row1, int col1, int row2, int col2)
        {
            Sheet = sheet; Row1 = row1; Col1 = col1; Row2 = row2; Col2 = col2;
        }

        public Worksheet Worksheet => Sheet;
        public Application Application => Sheet.Application;
        public int Row => Row1;
        public int Column => Col1;

        /// <summary>Cells(row, column) relative to this range; Cells(n) counts across the rows.</summary>
        public object this[object RowIndex, object ColumnIndex = null]
        {
            get { return CellAt(RowIndex, ColumnIndex); }
            set { CellAt(RowIndex, ColumnIndex).Value = value; }
        }

        private Range CellAt(object rowIndex, object colIndex)
        {
            int r, c;
            if (colIndex == null || colIndex is Missing)
            {
                int n = Convert.ToInt32(rowIndex) - 1, width = Col2 - Col1 + 1;
                r = Row1 + n / width; c = Col1 + n % width;
            }
            else { r = Row1 + Convert.ToInt32(rowIndex) - 1; c = Col1 + Convert.ToInt32(colIndex) - 1; }
            return new Range(Sheet, r, c, r, c);
        }

        internal Cell First(bool create) => Sheet.GetCell(Row1, Col1, create);

        internal void ForEach(Action<Cell> a)
        {
            long count = (long)(Row2 - Row1 + 1) * (Col2 - Col1 + 1);
            // Excel formats or fills every cell of a range this large; this stub touches only the
            // cells that already exist, so a value set on a whole column lands only in cells
            // already held.
            if (count > MaxFormattedCells)
            {
                // whole columns or the whole sheet: format the cells that hold something
                foreach (var kv in Sheet.CellMap.Where(k => k.Key.Item1 >= Row1 && k.Key.Item1 <= Row2 && k.Key.Item2 >= Col1 && k.Key.Item2 <= Col2).ToList())
                    a(kv.Value);
                return;
            }
            for (int r = Row1; r <= Row2; r++)
                for (int c = Col1; c <= Col2; c++) a(Sheet.GetCell(r, c, true));
        }

        public object Value
        {
            // For a range of more than one cell, Excel returns a two-dimensional array; this stub
            // returns only the top-left cell's value.
            get { return First(false)?.Value; }
            set { ForEach(c => c.Value = value); }
        }
        public object Value2 { get { return Value; } set { Value = value; } }
        public string Text => Sheet.Text(Row1, Col1);

        public Font Font => new Font(this);
        public Borders Borders => new Borders(this);

        public object HorizontalAlignment { get { return First(false)?.HAlign; } set { ForEach(c => c.HAlign = value); } }
        public object VerticalAlignment { get { return First(false)?.VAlign; } set { ForEach(c => c.VAlign = value); } }
        public object NumberFormat { get { return First(false)?.NumberFormat; } set { ForEach(c => c.NumberFormat = value); } }
        public object WrapText { get { return First(false)?.WrapText ?? false; } set { ForEach(c => c.WrapText = Convert.ToBoolean(value)); } }

        public object MergeCells
        {
            get { return Sheet.Merged.Any(m => m.Row1 == Row1 && m.Col1 == Col1 && m.Row2 == Row2 && m.Col2 == Col2); }
            set
            {
                Sheet.Merged.RemoveAll(m => m.Row1 <= Row2 && m.Row2 >= Row1 && m.Col1 <= Col2 && m.Col2 >= Col1);
                if (Convert.ToBoolean(value)) Sheet.Merged.Add(this);
            }
        }

        /// <summary>Width in characters; the standard width is 8.43.</summary>
        public object ColumnWidth
        {
            get { return Sheet.ColWidths.TryGetValue(Col1, out var w) ? w : 8.43; }
            // Excel sets every column of the range; this stub stops at 1001 columns past the
            // first, so a whole-row range changes only part of its width.
            set { for (int c = Col1; c <= Math.Min(Col2, Col1 + 1000); c++) Sheet.ColWidths[c] = Convert.ToDouble(value); }
        }

        /// <summary>Height in points; the standard height is 15.</summary>
        public object RowHeight
        {
            get { return Sheet.RowHeights.TryGetValue(Row1, out var h) ? h : 15.0; }
            set { for (int r = Row1; r <= Math.Min(Row2, Row1 + 1000); r++) Sheet.RowHeights[r] = Convert.ToDouble(value); }
        }

        public Range EntireColumn => new Range(Sheet, 1, Col1, Worksheet.MaxRows, Col2);

        /// <summary>Sets each column to the width of its longest text.</summary>
        public object AutoFit()
        {
            for (int c = Col1; c <= Math.Min(Col2, Col1 + 1000); c++)
            {
                int c1 = c;
                int longest = Sheet.CellMap.Keys.Where(k => k.Item2 == c1 && k.Item1 >= Row1 && k.Item1 <= Row2)
                    .Select(k => Sheet.Text(k.Item1, c1).Length).DefaultIfEmpty(0).Max();
                Sheet.ColWidths[c] = Math.Max(longest, 1) + 0.71;
            }
            return true;
        }

        public object Activate()
        {
            Sheet.Active = this;
            return true;
        }
    }
}
