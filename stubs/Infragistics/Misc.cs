// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.Misc
// (UltraButton, UltraLabel, UltraGroupBox, UltraExpandableGroupBox), built on System.Windows.Forms.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public enum GroupBoxViewStyle { Default, Office2003, XP, Visio }
    public enum GroupBoxBorderStyle { Default, RectangularSolid, UltraFlat }
    public enum GroupBoxCaptionAlignment { Default, Near }
    public enum GroupBoxExpansionIndicator { Default, Near }

    /// <summary>
    /// Appearance, ButtonStyle, UseOsThemes and ShowFocusRect are only stored here and the control
    /// draws as a plain WinForms Button, whereas the Infragistics button draws with them.
    /// </summary>
    public class UltraButton : Button, ISupportInitialize
    {
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public Infragistics.Win.UIElementButtonStyle ButtonStyle { get; set; }
        public Infragistics.Win.DefaultableBoolean UseOsThemes { get; set; }
        public bool ShowFocusRect { get; set; } = true;
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraLabel : Label, ISupportInitialize
    {
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public Color BackColorInternal { get { return BackColor; } set { BackColor = value; } }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>
    /// ViewStyle, BorderStyle, both appearances and CaptionAlignment are only stored here and the
    /// box draws as a plain WinForms GroupBox, unlike the Infragistics control.
    /// </summary>
    public class UltraGroupBox : GroupBox, ISupportInitialize
    {
        public GroupBoxViewStyle ViewStyle { get; set; }
        public GroupBoxBorderStyle BorderStyle { get; set; }
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public Infragistics.Win.Appearance ContentAreaAppearance { get; set; } = new Infragistics.Win.Appearance();
        public GroupBoxCaptionAlignment CaptionAlignment { get; set; }
        public bool SupportThemes { get; set; } = true;
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>The area of an UltraExpandableGroupBox that holds its controls.</summary>
    public class UltraExpandableGroupBoxPanel : Panel
    {
        public UltraExpandableGroupBoxPanel() { Dock = DockStyle.Fill; }
    }

    /// <summary>A group box with a caption band that collapses it to the band and expands it to ExpandedSize.</summary>
    public class UltraExpandableGroupBox : Panel, ISupportInitialize
    {
        private bool expanded = true, initializing;
        private Size expandedSize;

        public UltraExpandableGroupBox()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, true);
            Padding = new Padding(3, HeaderHeight, 3, 3);
        }

        public event EventHandler ExpandedStateChanged;
        public event CancelEventHandler ExpandedStateChanging;

        public GroupBoxViewStyle ViewStyle { get; set; }
        public new GroupBoxBorderStyle BorderStyle { get; set; }
        public GroupBoxCaptionAlignment CaptionAlignment { get; set; }
        public GroupBoxExpansionIndicator ExpansionIndicator { get; set; }
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public Infragistics.Win.Appearance ContentAreaAppearance { get; set; } = new Infragistics.Win.Appearance();
        public bool SupportThemes { get; set; } = true;

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get { return base.Text; } set { base.Text = value; Padding = new Padding(3, HeaderHeight, 3, 3); Invalidate(); } }

        /// <summary>The caption band; a box without caption has none (and its content starts at the top).</summary>
        private int HeaderHeight { get { return string.IsNullOrEmpty(Text) ? 0 : Font.Height + 3; } }

        public Size ExpandedSize
        {
            get { return expandedSize.IsEmpty ? Size : expandedSize; }
            set { expandedSize = value; if (expanded) Size = value; }
        }

        public bool Expanded
        {
            get { return expanded; }
            set
            {
                if (value == expanded) return;
                var ce = new CancelEventArgs();
                if (!initializing) ExpandedStateChanging?.Invoke(this, ce);
                if (ce.Cancel) return;
                if (!value) expandedSize = Size;
                expanded = value;
                foreach (Control c in Controls) c.Visible = value;
                Size = value ? ExpandedSize : new Size(Width, Math.Max(HeaderHeight, 4));
                Invalidate();
                if (!initializing) ExpandedStateChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            if (expanded) expandedSize = Size;
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            e.Control.Visible = expanded;
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            Padding = new Padding(3, HeaderHeight, 3, 3);
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (e.Button == MouseButtons.Left && e.Y < HeaderHeight) Expanded = !Expanded;
        }

        /// <summary>
        /// Draws a fixed grey caption band and triangle, ignoring ViewStyle, BorderStyle,
        /// CaptionAlignment, ExpansionIndicator and both appearances, which the Infragistics
        /// control draws with.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            if (HeaderHeight == 0) { g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1); return; }
            var head = new Rectangle(0, 0, Width - 1, HeaderHeight - 1);
            using (var b = new SolidBrush(SystemColors.ControlLight)) g.FillRectangle(b, head);
            g.DrawRectangle(SystemPens.ControlDark, head);
            if (expanded) g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
            // expansion indicator: a small triangle pointing down when collapsed, up when expanded
            int cy = HeaderHeight / 2, cx = 10;
            Point[] tri = expanded
                ? new[] { new Point(cx - 4, cy + 2), new Point(cx + 4, cy + 2), new Point(cx, cy - 3) }
                : new[] { new Point(cx - 4, cy - 2), new Point(cx + 4, cy - 2), new Point(cx, cy + 3) };
            g.FillPolygon(SystemBrushes.ControlText, tri);
            TextRenderer.DrawText(g, Text, Font, new Rectangle(20, 0, Width - 24, HeaderHeight), ForeColor,
                TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.EndEllipsis);
        }

        /// <summary>No expansion events while the designer sets the box up.</summary>
        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; }
    }
}
