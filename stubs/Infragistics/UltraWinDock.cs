// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinDock
// (UltraDockManager, dock areas and panes), built on System.Windows.Forms.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinDock
{
    public enum DockedLocation { DockedLeft, DockedRight, DockedTop, DockedBottom }
    public enum WindowStyle { Default }

    public class PaneSettings
    {
        public Infragistics.Win.DefaultableBoolean AllowPin { get; set; }
    }

    public abstract class DockablePaneBase
    {
        public string Text { get; set; } = "";
        public Size Size { get; set; }
        public PaneSettings Settings { get; } = new PaneSettings();
        public DockAreaPane DockAreaPane { get; internal set; }
    }

    /// <summary>A pane that shows one control; Pinned and Closed take effect at once.</summary>
    public class DockableControlPane : DockablePaneBase
    {
        private bool pinned = true, closed;
        internal UltraDockManager Manager;

        public DockableControlPane() { }
        /// <summary>
        /// The ids and indexes are ignored in this stub, while Infragistics uses them to identify
        /// the pane and place it among the others.
        /// </summary>
        public DockableControlPane(Guid id, Guid floatingParentId, int floatingIndex, Guid dockedParentId, int dockedIndex) { }
        public Control Control { get; set; }
        public Size FlyoutSize { get; set; }
        public Rectangle OriginalControlBounds { get; set; }

        public bool Pinned
        {
            get { return pinned; }
            set { if (pinned == value) return; pinned = value; Manager?.Update(this); }
        }

        public bool Closed
        {
            get { return closed; }
            set { if (closed == value) return; closed = value; Manager?.Update(this); }
        }
    }

    public class DockablePanesCollection : List<DockablePaneBase>
    {
        internal DockAreaPane Owner;
        public new void AddRange(IEnumerable<DockablePaneBase> panes) { foreach (var p in panes) { p.DockAreaPane = Owner; Add(p); } }
    }

    /// <summary>The panes docked together on one edge.</summary>
    public class DockAreaPane : DockablePaneBase
    {
        public DockAreaPane(DockedLocation location) { DockedLocation = location; Panes = new DockablePanesCollection { Owner = this }; }
        /// <summary>
        /// The id is ignored in this stub, unlike Infragistics, which keeps it as the area's
        /// identity.
        /// </summary>
        public DockAreaPane(DockedLocation location, Guid id) : this(location) { }
        public DockedLocation DockedLocation { get; set; }
        public Guid DockedBefore { get; set; }
        public DockablePanesCollection Panes { get; }
    }

    public class DockAreasCollection : List<DockAreaPane> { }

    /// <summary>Base of the controls the dock manager places on the host form.</summary>
    public class DockManagerControl : Panel
    {
        private UltraDockManager owner;
        public UltraDockManager Owner
        {
            get { return owner; }
            set { owner = value; owner?.Register(this); }
        }
    }

    /// <summary>Holds a pane's control, with the pane's caption above it.</summary>
    public class DockableWindow : DockManagerControl
    {
        internal readonly Label Caption = new Label { Dock = DockStyle.Top, Height = 20, TextAlign = ContentAlignment.MiddleLeft, BackColor = SystemColors.ActiveCaption, ForeColor = SystemColors.ActiveCaptionText };
    }

    /// <summary>The docked strip on a form edge that holds pinned panes' windows.</summary>
    public class WindowDockingArea : DockManagerControl { }

    /// <summary>The strip on a form edge that holds the tabs of unpinned panes.</summary>
    public class UnpinnedTabArea : DockManagerControl { }

    /// <summary>The fly-out that shows an unpinned pane while its tab is clicked.</summary>
    public class AutoHideControl : DockManagerControl { }

    /// <summary>A tab of an unpinned pane (text drawn downwards).</summary>
    internal class PaneTab : Control
    {
        public PaneTab() { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint, true); Cursor = Cursors.Hand; }
        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(SystemColors.ControlLight);
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
            if (Height > Width)
            {
                g.TranslateTransform(Width, 0);
                g.RotateTransform(90);
                TextRenderer.DrawText(g, Text, Font, new Rectangle(0, 0, Height, Width), ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                g.ResetTransform();
            }
            else TextRenderer.DrawText(g, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
        }
    }

    /// <summary>
    /// Docks each pane's control: a pinned pane fills its docking area under a caption; an unpinned pane gets a
    /// tab on its edge, and clicking the tab shows or hides the pane as a fly-out.
    /// </summary>
    public class UltraDockManager : Component, ISupportInitialize
    {
        private readonly List<DockManagerControl> parts = new List<DockManagerControl>();

        public UltraDockManager() { }
        public UltraDockManager(IContainer container) { container?.Add(this); }

        public DockAreasCollection DockAreas { get; } = new DockAreasCollection();
        public Control HostControl { get; set; }
        public bool ShowCloseButton { get; set; } = true;
        /// <summary>
        /// AnimationEnabled, UnpinnedTabStyle and WindowStyle are only stored: the fly-out here
        /// appears at once and tabs have one fixed look, whereas Infragistics animates and styles
        /// them by these settings.
        /// </summary>
        public bool AnimationEnabled { get; set; } = true;
        public Infragistics.Win.UltraWinTabs.TabStyle UnpinnedTabStyle { get; set; }
        public WindowStyle WindowStyle { get; set; }

        internal void Register(DockManagerControl c) { if (!parts.Contains(c)) parts.Add(c); }

        private T Find<T>(Func<T, bool> match) where T : DockManagerControl
        {
            foreach (var c in parts) { var t = c as T; if (t != null && match(t)) return t; }
            return null;
        }

        private static DockStyle Side(DockedLocation l)
        {
            switch (l)
            {
                case DockedLocation.DockedRight: return DockStyle.Right;
                case DockedLocation.DockedTop: return DockStyle.Top;
                case DockedLocation.DockedBottom: return DockStyle.Bottom;
                default: return DockStyle.Left;
            }
        }

        private readonly Dictionary<DockableControlPane, PaneTab> tabsOf = new Dictionary<DockableControlPane, PaneTab>();
        private readonly Dictionary<DockableControlPane, DockedLocation> sideOf = new Dictionary<DockableControlPane, DockedLocation>();
        private bool arranged;

        /// <summary>The panes that show controls, in the order of the dock areas.</summary>
        public List<DockableControlPane> ControlPanes
        {
            get
            {
                var l = new List<DockableControlPane>();
                foreach (var a in DockAreas) foreach (var p in a.Panes) { var c = p as DockableControlPane; if (c != null) l.Add(c); }
                return l;
            }
        }

        private void Arrange()
        {
            foreach (var area in DockAreas)
                foreach (var p in area.Panes)
                {
                    var pane = p as DockableControlPane;
                    if (pane?.Control == null) continue;
                    var window = pane.Control.Parent as DockableWindow;
                    if (window == null) continue;
                    pane.Manager = this;
                    sideOf[pane] = area.DockedLocation;
                    window.Caption.Text = pane.Text;
                    if (!window.Controls.Contains(window.Caption))
                    {
                        // Only a Pin button goes on the caption; ShowCloseButton is never read, so
                        // no close button is made, whereas Infragistics shows one while it is
                        // true.
                        var pin = new Button { Text = "Pin", Dock = DockStyle.Right, Width = 32, FlatStyle = FlatStyle.Flat, BackColor = SystemColors.Control, ForeColor = SystemColors.ControlText };
                        pin.Click += (s, e) => pane.Pinned = !pane.Pinned;
                        pin.Visible = pane.Settings.AllowPin != Infragistics.Win.DefaultableBoolean.False;
                        window.Caption.Controls.Add(pin);
                        window.Controls.Add(window.Caption);
                    }
                    pane.Control.Dock = DockStyle.Fill;
                    pane.Control.BringToFront();
                    window.Dock = DockStyle.Fill;
                }
            arranged = true;
            // the fly-out shows only while an unpinned pane's tab is clicked
            foreach (var c in parts) if (c is AutoHideControl) c.Visible = false;
            foreach (var pane in sideOf.Keys) Update(pane);
            // docking areas left without a window take no room
            foreach (var c in parts) if (c is WindowDockingArea && !HasWindow(c)) c.Visible = false;
        }

        private static bool HasWindow(Control c)
        {
            foreach (Control x in c.Controls) if (x is DockableWindow) return true;
            return false;
        }

        internal void Update(DockableControlPane pane)
        {
            if (!arranged || !sideOf.ContainsKey(pane)) return;
            var window = pane.Control.Parent as DockableWindow;
            if (window == null) return;
            var side = Side(sideOf[pane]);
            bool vertical = side == DockStyle.Left || side == DockStyle.Right;
            var host = HostControl ?? window.FindForm();
            PaneTab tab;
            tabsOf.TryGetValue(pane, out tab);

            if (pane.Pinned)
            {
                if (tab != null)
                {
                    var strip = tab.Parent;
                    strip?.Controls.Remove(tab);
                    tabsOf.Remove(pane);
                    if (strip != null && strip.Controls.Count == 0) { if (vertical) strip.Width = 0; else strip.Height = 0; }
                }
                var area = window.Parent as WindowDockingArea;
                if (area == null)
                {
                    var fly = window.Parent as AutoHideControl;
                    if (fly != null) fly.Visible = false;
                    int w = pane.FlyoutSize.Width > 0 ? pane.FlyoutSize.Width : window.Width;
                    int h = pane.FlyoutSize.Height > 0 ? pane.FlyoutSize.Height : window.Height;
                    area = Find<WindowDockingArea>(x => x.Dock == side && !HasWindow(x));
                    if (area == null)
                    {
                        area = new WindowDockingArea { Dock = side };
                        area.Owner = this;
                        host?.Controls.Add(area);
                    }
                    if (vertical) area.Width = w + 4; else area.Height = h + 4;
                    area.Controls.Add(window);
                }
                area.Visible = !pane.Closed;
                return;
            }

            var flyout = window.Parent as AutoHideControl ?? Find<AutoHideControl>(a => true);
            var tabs = Find<UnpinnedTabArea>(t => t.Dock == side);
            if (flyout == null || tabs == null) return;
            var oldArea = window.Parent as WindowDockingArea;
            if (window.Parent != flyout) { flyout.Controls.Add(window); flyout.Visible = false; }
            if (oldArea != null && !HasWindow(oldArea)) oldArea.Visible = false;
            if (tab == null)
            {
                tab = new PaneTab { Text = pane.Text, Dock = vertical ? DockStyle.Top : DockStyle.Left };
                int len = TextRenderer.MeasureText(pane.Text, tab.Font).Width + 16;
                if (vertical) tab.Height = len; else tab.Width = len;
                tab.Click += (s, e) => ToggleFlyout(pane, flyout, tabs, side);
                tabsOf[pane] = tab;
                tabs.Controls.Add(tab);
                flyout.Visible = false;
            }
            if (vertical && tabs.Width < 21) tabs.Width = 21;
            if (!vertical && tabs.Height < 21) tabs.Height = 21;
            tab.Visible = !pane.Closed;
            if (pane.Closed) flyout.Visible = false;
        }

        private void ToggleFlyout(DockableControlPane pane, AutoHideControl fly, UnpinnedTabArea tabs, DockStyle side)
        {
            if (fly.Visible) { fly.Visible = false; return; }
            var window = pane.Control.Parent as DockableWindow;
            if (window == null || window.Parent != fly) return;
            int w = pane.FlyoutSize.Width > 0 ? pane.FlyoutSize.Width : window.Width;
            int h = pane.FlyoutSize.Height > 0 ? pane.FlyoutSize.Height : window.Height;
            var r = tabs.Bounds;
            switch (side)
            {
                case DockStyle.Left: fly.SetBounds(r.Right, r.Top, w, r.Height); break;
                case DockStyle.Right: fly.SetBounds(r.Left - w, r.Top, w, r.Height); break;
                case DockStyle.Top: fly.SetBounds(r.Left, r.Bottom, r.Width, h); break;
                default: fly.SetBounds(r.Left, r.Top - h, r.Width, h); break;
            }
            fly.Visible = true;
            fly.BringToFront();
        }

        public void BeginInit() { }
        public void EndInit() { Arrange(); }
    }
}
