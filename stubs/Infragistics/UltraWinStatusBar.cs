// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinStatusBar
// (UltraStatusBar and its panels), built on System.Windows.Forms.StatusStrip.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinStatusBar
{
    public enum ViewStyle { Standard, Office2003, Office2007, XP }
    public enum PanelStyle { Text, Marquee = 7, Progress, SlideShow = 11, TimeOfDay, HostControl, ProgressBar = Progress }
    public enum PanelSizingMode { Fixed, Adjustable, Automatic, Spring }
    public enum MarqueeStyle { Continuous, Bounce, Slide, Circular, DiagonalStripes, MarqueeAnimation, Infragistics, ScrollByAnimationTimer }
    public enum Direction { LeftToRight, Left, Right = LeftToRight }

    public class MarqueeInfo
    {
        public int Delay { get; set; }
        public bool IsActive { get; set; }
        public Direction MarqueeDirection { get; set; }
        public MarqueeStyle MarqueeStyle { get; set; }
    }

    public class ProgressBarInfo
    {
        internal UltraStatusPanel Owner;
        private int min, max = 100, val;
        public int Minimum { get { return min; } set { min = value; Owner?.Apply(); } }
        public int Maximum { get { return max; } set { max = value; Owner?.Apply(); } }
        public int Value { get { return val; } set { val = value; Owner?.Apply(); } }
        /// <summary>
        /// Neither appearance reaches the ToolStripProgressBar in this stub, unlike the library,
        /// where they color the panel's bar and its fill.
        /// </summary>
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public Infragistics.Win.Appearance FillAppearance { get; set; } = new Infragistics.Win.Appearance();
    }

    /// <summary>One panel of the status bar; its Text shows in the bar.</summary>
    public class UltraStatusPanel
    {
        internal UltraStatusBar Bar;
        internal ToolStripItem Item;
        private string text = "";
        private PanelStyle style;
        private PanelSizingMode sizing;
        private int width = 100;
        private bool visible = true;

        public UltraStatusPanel() { ProgressBarInfo.Owner = this; }

        public string Key { get; set; } = "";
        public string Text { get { return text; } set { text = value ?? ""; Apply(); } }
        public PanelStyle Style { get { return style; } set { style = value; Bar?.Rebuild(); } }
        public PanelSizingMode SizingMode { get { return sizing; } set { sizing = value; Apply(); } }
        public int Width { get { return width; } set { width = value; Apply(); } }
        public int MinWidth { get; set; }
        public bool Visible { get { return visible; } set { visible = value; Apply(); } }
        /// <summary>
        /// BorderStyle and Appearance are stored but never applied here, and every label gets all
        /// four border sides, unlike the library, where they style the panel.
        /// </summary>
        public Infragistics.Win.UIElementBorderStyle BorderStyle { get; set; }
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        /// <summary>
        /// Marquee settings are kept but never read, so a Marquee panel shows its text standing
        /// still, unlike the library, where an active marquee moves it across the panel.
        /// </summary>
        public MarqueeInfo MarqueeInfo { get; } = new MarqueeInfo();
        public ProgressBarInfo ProgressBarInfo { get; } = new ProgressBarInfo();

        internal ToolStripItem CreateItem()
        {
            if (style == PanelStyle.Progress)
                Item = new ToolStripProgressBar();
            else
                Item = new ToolStripStatusLabel { TextAlign = ContentAlignment.MiddleLeft, BorderSides = ToolStripStatusLabelBorderSides.All };
            Apply();
            return Item;
        }

        internal void Apply()
        {
            if (Item == null) return;
            Item.Visible = visible;
            var pb = Item as ToolStripProgressBar;
            if (pb != null)
            {
                pb.Minimum = Math.Min(ProgressBarInfo.Minimum, ProgressBarInfo.Maximum);
                pb.Maximum = ProgressBarInfo.Maximum;
                pb.Value = Math.Max(pb.Minimum, Math.Min(pb.Maximum, ProgressBarInfo.Value));
                pb.Size = new Size(width, pb.Height);
                return;
            }
            var lbl = (ToolStripStatusLabel)Item;
            lbl.Text = style == PanelStyle.TimeOfDay ? DateTime.Now.ToLongTimeString() : text;
            lbl.Spring = sizing == PanelSizingMode.Spring;
            lbl.AutoSize = sizing == PanelSizingMode.Automatic || sizing == PanelSizingMode.Spring;
            if (!lbl.AutoSize) lbl.Width = Math.Max(width, MinWidth);
        }
    }

    public class StatusPanelsCollection : System.Collections.CollectionBase
    {
        private readonly UltraStatusBar bar;
        internal StatusPanelsCollection(UltraStatusBar bar) { this.bar = bar; }

        public UltraStatusPanel this[int index] { get { return (UltraStatusPanel)List[index]; } }
        public UltraStatusPanel this[string key]
        {
            get
            {
                foreach (UltraStatusPanel p in List) if (string.Equals(p.Key, key, StringComparison.OrdinalIgnoreCase)) return p;
                throw new ArgumentException("No panel with key " + key);
            }
        }

        public void AddRange(UltraStatusPanel[] panels) { foreach (var p in panels) List.Add(p); }

        protected override void OnInsertComplete(int index, object value) { ((UltraStatusPanel)value).Bar = bar; bar.Rebuild(); }
        protected override void OnRemoveComplete(int index, object value) { bar.Rebuild(); }
        protected override void OnClearComplete() { bar.Rebuild(); }
    }

    /// <summary>A status bar that shows its panels' text.</summary>
    public class UltraStatusBar : StatusStrip, ISupportInitialize
    {
        private readonly Timer clock = new Timer { Interval = 1000 };

        public UltraStatusBar()
        {
            Panels = new StatusPanelsCollection(this);
            SizingGrip = false;
            clock.Tick += (s, e) => { foreach (UltraStatusPanel p in Panels) if (p.Style == PanelStyle.TimeOfDay) p.Apply(); };
        }

        public StatusPanelsCollection Panels { get; }
        /// <summary>
        /// ViewStyle and the display settings below it are stored but not used to draw the strip,
        /// unlike the library, where they change the bar's look.
        /// </summary>
        public ViewStyle ViewStyle { get; set; }
        public Infragistics.Win.Appearance PanelAppearance { get; set; } = new Infragistics.Win.Appearance();
        public Infragistics.Win.DefaultableBoolean UseFlatMode { get; set; }
        public Infragistics.Win.DefaultableBoolean UseOsThemes { get; set; }
        public int InterPanelSpacing { get; set; }
        public bool FlatMode { get; set; }
        public bool SupportThemes { get; set; } = true;
        public Color ImageTransparentColor { get; set; }

        internal void Rebuild()
        {
            Items.Clear();
            bool timed = false;
            foreach (UltraStatusPanel p in Panels)
            {
                Items.Add(p.CreateItem());
                timed |= p.Style == PanelStyle.TimeOfDay;
            }
            clock.Enabled = timed;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) clock.Dispose();
            base.Dispose(disposing);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
