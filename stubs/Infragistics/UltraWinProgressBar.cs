// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinProgressBar (UltraProgressBar), built on System.Windows.Forms.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinProgressBar
{
    /// <summary>A progress bar that also shows its Text over the bar.</summary>
    public class UltraProgressBar : Control, ISupportInitialize
    {
        private int min, max = 100, val;

        public UltraProgressBar()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint, true);
        }

        /// <summary>
        /// Neither appearance is read when painting, so the bar always uses the system window and
        /// highlight colors, unlike the library, where these appearances style the bar and its
        /// fill.
        /// </summary>
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public Infragistics.Win.Appearance FillAppearance { get; set; } = new Infragistics.Win.Appearance();

        public int Minimum { get { return min; } set { min = value; if (max < min) max = min; Value = val; } }
        public int Maximum { get { return max; } set { max = value; if (min > max) min = max; Value = val; } }
        public int Value
        {
            get { return val; }
            set { val = Math.Max(min, Math.Min(max, value)); Invalidate(); Update(); }
        }

        [Browsable(true)]
        public override string Text { get { return base.Text; } set { base.Text = value; Invalidate(); Update(); } }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(SystemColors.Window);
            int span = max - min;
            int w = span <= 0 ? 0 : (int)((long)(Width - 2) * (val - min) / span);
            if (w > 0) g.FillRectangle(SystemBrushes.Highlight, 1, 1, w, Height - 2);
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
            TextRenderer.DrawText(g, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
