// Stand-in for the Infragistics WinForms library: the chart control (Infragistics.Win.UltraWinChart.UltraChart)
// and its settings (Infragistics.UltraChart.*). It draws a plain chart of the bound data with System.Drawing.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Shared.Styles
{
    /// <summary>
    /// Only four chart types exist in this stub, while the Infragistics ChartType enum has many
    /// more.
    /// </summary>
    public enum ChartType { ColumnChart, LineChart, StackBarChart, DoughnutChart3D }
    public enum TextOrientation { Horizontal, VerticalLeftFacing, Custom }
    public enum LineDrawStyle { Solid, Dot }
    public enum AxisLabelLayoutBehaviors { None, Auto }
    public enum AxisTickStyle { Percentage, Smart }
    public enum ColorModels { LinearRange, CustomLinear }
    public enum PaintElementType { None, SolidFill }
}

namespace Infragistics.UltraChart.Resources.Appearance
{
    public class PaintElement
    {
        public PaintElementType ElementType { get; set; }
        public Color Fill { get; set; }
    }

    public class GradientEffect { }

    public class EffectsCollection : List<GradientEffect> { }

    public class EffectsAppearance
    {
        public EffectsCollection Effects { get; } = new EffectsCollection();
    }

    public class DoughnutChartAppearance { }

    public class View3DAppearance
    {
        public float Perspective { get; set; }
        public float Scale { get; set; }
        public float XRotation { get; set; }
        public float YRotation { get; set; }
    }

    public class LabelLayoutAppearance
    {
        public AxisLabelLayoutBehaviors Behavior { get; set; }
    }

    public class AxisLabelAppearanceBase
    {
        public Font Font { get; set; }
        public Color FontColor { get; set; }
        public StringAlignment HorizontalAlign { get; set; }
        public StringAlignment VerticalAlign { get; set; }
        public TextOrientation Orientation { get; set; }
        public int OrientationAngle { get; set; }
        public bool Flip { get; set; }
        public bool Visible { get; set; } = true;
        public LabelLayoutAppearance Layout { get; } = new LabelLayoutAppearance();
    }

    public class AxisSeriesLabelAppearance : AxisLabelAppearanceBase
    {
        public string FormatString { get; set; }
    }

    public class AxisLabelAppearance : AxisLabelAppearanceBase
    {
        public string ItemFormatString { get; set; }
        public AxisSeriesLabelAppearance SeriesLabels { get; } = new AxisSeriesLabelAppearance();
    }

    public class GridlinesAppearance
    {
        public byte AlphaLevel { get; set; }
        public Color Color { get; set; }
        public LineDrawStyle DrawStyle { get; set; }
        public bool Visible { get; set; }
    }

    public class AxisItem
    {
        public AxisLabelAppearance Labels { get; } = new AxisLabelAppearance();
        public int LineThickness { get; set; }
        public GridlinesAppearance MajorGridLines { get; } = new GridlinesAppearance();
        public GridlinesAppearance MinorGridLines { get; } = new GridlinesAppearance();
        public double TickmarkInterval { get; set; }
        public AxisTickStyle TickmarkStyle { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class AxisAppearance
    {
        public Color BackColor { get; set; }
        public PaintElement PE { get; set; } = new PaintElement();
        public AxisItem X { get; } = new AxisItem();
        public AxisItem Y { get; } = new AxisItem();
        public AxisItem Z { get; } = new AxisItem();
        public AxisItem X2 { get; } = new AxisItem();
        public AxisItem Y2 { get; } = new AxisItem();
        public AxisItem Z2 { get; } = new AxisItem();
    }

    public class ColorAppearance
    {
        public byte AlphaLevel { get; set; } = 255;
        public Color ColorBegin { get; set; }
        public Color ColorEnd { get; set; }
        public ColorModels ModelStyle { get; set; }
    }

    public class DataAppearance
    {
        public bool SwapRowsAndColumns { get; set; }
    }

    public class LegendAppearance
    {
        public bool Visible { get; set; }
    }

    public class TitleAppearance
    {
        public string Text { get; set; } = "";
    }

    public class TooltipsAppearance
    {
        public string FormatString { get; set; }
        public Color HighlightFillColor { get; set; }
        public Color HighlightOutlineColor { get; set; }
    }

    public class BorderAppearance
    {
        public bool Raised { get; set; }
    }
}

namespace Infragistics.Win.UltraWinChart
{
    /// <summary>
    /// A chart of the bound table: the first text column labels the rows, each number column is a series
    /// (SwapRowsAndColumns exchanges the two). ColumnChart draws columns, StackBarChart stacked bars,
    /// LineChart lines, DoughnutChart3D a (flat) doughnut of the row totals.
    /// </summary>
    public class UltraChart : Control, ISupportInitialize
    {
        private readonly List<string> categories = new List<string>();
        private readonly List<string> seriesNames = new List<string>();
        private double[,] values = new double[0, 0];
        private ChartType chartType;

        public UltraChart()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint, true);
            BackColor = Color.White;
        }

        public ChartType ChartType { get { return chartType; } set { chartType = value; Invalidate(); } }
        public object DataSource { get; set; }
        /// <summary>
        /// Axis settings are stored but never read: the stub draws one frame and a single maximum
        /// label instead of the configurable axes, tickmarks and gridlines Infragistics draws.
        /// </summary>
        public AxisAppearance Axis { get; } = new AxisAppearance();
        /// <summary>
        /// Never read: series take their colours from the fixed Palette below, whereas Infragistics
        /// colours them from ColorModel.
        /// </summary>
        public ColorAppearance ColorModel { get; } = new ColorAppearance();
        public DataAppearance Data { get; } = new DataAppearance();
        /// <summary>
        /// Effects are stored but never applied to the drawing in this stub.
        /// </summary>
        public EffectsAppearance Effects { get; } = new EffectsAppearance();
        public LegendAppearance Legend { get; } = new LegendAppearance();
        public TitleAppearance TitleTop { get; } = new TitleAppearance();
        /// <summary>
        /// Tooltip settings are stored but this stub shows no tooltips, unlike Infragistics, which
        /// shows them over data points.
        /// </summary>
        public TooltipsAppearance Tooltips { get; } = new TooltipsAppearance();
        public BorderAppearance Border { get; } = new BorderAppearance();
        /// <summary>
        /// Stored only; DoughnutChart3D is drawn flat here, unlike the three-dimensional doughnut
        /// Infragistics renders with these settings.
        /// </summary>
        public View3DAppearance Transform3D { get; set; } = new View3DAppearance();
        public DoughnutChartAppearance DoughnutChart3D { get; set; } = new DoughnutChartAppearance();

        /// <summary>Reads the rows of DataSource (a DataTable, the first table of a DataSet, or a DataView).</summary>
        public void DataBind()
        {
            categories.Clear();
            seriesNames.Clear();
            DataTable t = DataSource as DataTable;
            if (t == null && DataSource is DataSet && ((DataSet)DataSource).Tables.Count > 0) t = ((DataSet)DataSource).Tables[0];
            if (t == null && DataSource is DataView) t = ((DataView)DataSource).ToTable();
            if (t == null) { values = new double[0, 0]; Invalidate(); return; }

            var numeric = new List<DataColumn>();
            DataColumn label = null;
            foreach (DataColumn c in t.Columns)
            {
                if (IsNumber(c.DataType)) numeric.Add(c);
                else if (label == null) label = c;
            }
            int rows = t.Rows.Count, cols = numeric.Count;
            var v = new double[rows, cols];
            for (int r = 0; r < rows; r++)
                for (int c = 0; c < cols; c++)
                {
                    object o = t.Rows[r][numeric[c]];
                    v[r, c] = o == null || o is DBNull ? 0 : Convert.ToDouble(o);
                }
            var rowNames = new List<string>();
            for (int r = 0; r < rows; r++) rowNames.Add(label == null ? (r + 1).ToString() : Convert.ToString(t.Rows[r][label]));
            var colNames = numeric.ConvertAll(c => c.ColumnName);

            if (Data.SwapRowsAndColumns)
            {
                var s = new double[cols, rows];
                for (int r = 0; r < rows; r++) for (int c = 0; c < cols; c++) s[c, r] = v[r, c];
                values = s;
                categories.AddRange(colNames);
                seriesNames.AddRange(rowNames);
            }
            else
            {
                values = v;
                categories.AddRange(rowNames);
                seriesNames.AddRange(colNames);
            }
            Invalidate();
        }

        private static bool IsNumber(Type t)
        {
            return t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte) || t == typeof(decimal)
                || t == typeof(double) || t == typeof(float);
        }

        private static readonly Color[] Palette =
        {
            Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Chocolate,
            Color.CadetBlue, Color.OliveDrab, Color.HotPink, Color.SlateGray, Color.DarkOrange, Color.Teal
        };

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(BackColor);
            var area = ClientRectangle;
            area.Inflate(-8, -8);
            if (!string.IsNullOrEmpty(TitleTop.Text))
            {
                TextRenderer.DrawText(g, TitleTop.Text, new Font(Font, FontStyle.Bold), new Rectangle(area.X, area.Y, area.Width, 20), ForeColor, TextFormatFlags.HorizontalCenter);
                area.Y += 22; area.Height -= 22;
            }
            if (Legend.Visible && seriesNames.Count > 0 && !IsPie)
            {
                int lw = 140;
                for (int s = 0; s < seriesNames.Count; s++)
                {
                    int y = area.Y + s * 16;
                    if (y + 16 > area.Bottom) break;
                    using (var b = new SolidBrush(Palette[s % Palette.Length])) g.FillRectangle(b, area.Right - lw, y + 3, 10, 10);
                    TextRenderer.DrawText(g, seriesNames[s], Font, new Rectangle(area.Right - lw + 14, y, lw - 14, 16), ForeColor, TextFormatFlags.EndEllipsis);
                }
                area.Width -= lw + 8;
            }
            int rows = values.GetLength(0), cols = values.GetLength(1);
            if (rows == 0 || cols == 0 || area.Width < 20 || area.Height < 20) return;
            if (IsPie) DrawPie(g, area, rows, cols); else DrawSeries(g, area, rows, cols);
        }

        private bool IsPie
        {
            get { return chartType == ChartType.DoughnutChart3D; }
        }

        private void DrawPie(Graphics g, Rectangle area, int rows, int cols)
        {
            var totals = new double[rows];
            double sum = 0;
            // Negative values are counted as zero in the totals, so a row with only negative
            // values gets no slice in this stub.
            for (int r = 0; r < rows; r++) { for (int c = 0; c < cols; c++) totals[r] += Math.Max(0, values[r, c]); sum += totals[r]; }
            if (sum <= 0) return;
            int d = Math.Min(area.Width / 2, area.Height);
            var pie = new Rectangle(area.X, area.Y, d, d);
            float start = 0;
            for (int r = 0; r < rows; r++)
            {
                float sweep = (float)(360 * totals[r] / sum);
                using (var b = new SolidBrush(Palette[r % Palette.Length])) g.FillPie(b, pie, start, sweep);
                start += sweep;
                int y = area.Y + r * 16;
                if (y + 16 > area.Bottom) continue;
                using (var b = new SolidBrush(Palette[r % Palette.Length])) g.FillRectangle(b, pie.Right + 10, y + 3, 10, 10);
                TextRenderer.DrawText(g, categories[r] + " (" + totals[r] + ")", Font, new Rectangle(pie.Right + 24, y, area.Right - pie.Right - 24, 16), ForeColor, TextFormatFlags.EndEllipsis);
            }
            var hole = pie; hole.Inflate(-d / 4, -d / 4);
            using (var b = new SolidBrush(BackColor)) g.FillEllipse(b, hole);
        }

        private void DrawSeries(Graphics g, Rectangle area, int rows, int cols)
        {
            bool stacked = chartType == ChartType.StackBarChart;
            bool horizontal = stacked;
            double max = 0;
            for (int r = 0; r < rows; r++)
            {
                double acc = 0;
                for (int c = 0; c < cols; c++) { if (stacked) acc += Math.Max(0, values[r, c]); else max = Math.Max(max, values[r, c]); }
                if (stacked) max = Math.Max(max, acc);
            }
            if (max <= 0) max = 1;
            int labelSpace = horizontal ? Math.Min(120, area.Width / 3) : 20;
            var plot = horizontal ? new Rectangle(area.X + labelSpace, area.Y, area.Width - labelSpace, area.Height - 16)
                                  : new Rectangle(area.X + 40, area.Y, area.Width - 40, area.Height - labelSpace);
            g.DrawRectangle(SystemPens.ControlDark, plot);
            TextRenderer.DrawText(g, max.ToString("0.##"), Font, horizontal ? new Point(plot.Right - 30, plot.Bottom + 2) : new Point(area.X, plot.Y), ForeColor);
            double slot = (double)(horizontal ? plot.Height : plot.Width) / rows;
            var prev = new PointF[cols];
            for (int r = 0; r < rows; r++)
            {
                double acc = 0;
                for (int c = 0; c < cols; c++)
                {
                    // Negative values are clipped to zero in this stub, while Infragistics column,
                    // bar and line charts plot them below the zero line.
                    double v = Math.Max(0, values[r, c]);
                    using (var b = new SolidBrush(Palette[c % Palette.Length]))
                    using (var pen = new Pen(Palette[c % Palette.Length], 2))
                    {
                        if (chartType == ChartType.LineChart)
                        {
                            var p = new PointF((float)(plot.X + slot * (r + 0.5)), (float)(plot.Bottom - plot.Height * v / max));
                            if (r > 0) g.DrawLine(pen, prev[c], p);
                            g.FillEllipse(b, p.X - 2, p.Y - 2, 4, 4);
                            prev[c] = p;
                        }
                        else if (horizontal)
                        {
                            float len = (float)(plot.Width * v / max);
                            float th = stacked ? (float)(slot * 0.7) : (float)(slot * 0.7 / cols);
                            float y = (float)(plot.Y + slot * r + slot * 0.15 + (stacked ? 0 : th * c));
                            float x = (float)(plot.X + (stacked ? plot.Width * acc / max : 0));
                            g.FillRectangle(b, x, y, Math.Max(1, len), Math.Max(1, th));
                        }
                        else
                        {
                            float len = (float)(plot.Height * v / max);
                            float tw = stacked ? (float)(slot * 0.7) : (float)(slot * 0.7 / cols);
                            float x = (float)(plot.X + slot * r + slot * 0.15 + (stacked ? 0 : tw * c));
                            float y = (float)(plot.Bottom - len - (stacked ? plot.Height * acc / max : 0));
                            g.FillRectangle(b, x, y, Math.Max(1, tw), Math.Max(1, len));
                        }
                    }
                    acc += v;
                }
                var cell = horizontal ? new Rectangle(area.X, (int)(plot.Y + slot * r), labelSpace - 4, (int)Math.Max(12, slot))
                                      : new Rectangle((int)(plot.X + slot * r), plot.Bottom + 2, (int)Math.Max(12, slot), labelSpace - 2);
                TextRenderer.DrawText(g, categories[r], Font, cell, ForeColor,
                    (horizontal ? TextFormatFlags.Right | TextFormatFlags.VerticalCenter : TextFormatFlags.HorizontalCenter) | TextFormatFlags.EndEllipsis);
            }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
