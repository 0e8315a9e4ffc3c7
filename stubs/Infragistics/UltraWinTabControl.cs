// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinTabControl
// (UltraTabControl, UltraTab, UltraTabPageControl, UltraTabSharedControlsPage), built on System.Windows.Forms.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabControl
{
    public enum ViewStyle { Default, Office2003, VisualStudio2005, Office2007 }
    public enum NavigationStyle { Default }

    public class SelectedTabChangedEventArgs : EventArgs
    {
        public SelectedTabChangedEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; }
    }

    public class ActiveTabChangedEventArgs : EventArgs
    {
        public ActiveTabChangedEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; }
    }

    public class ActiveTabChangingEventArgs : CancelEventArgs
    {
        public ActiveTabChangingEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; }
    }

    public delegate void SelectedTabChangedEventHandler(object sender, SelectedTabChangedEventArgs e);
    public delegate void ActiveTabChangedEventHandler(object sender, ActiveTabChangedEventArgs e);
    public delegate void ActiveTabChangingEventHandler(object sender, ActiveTabChangingEventArgs e);

    /// <summary>The page that a tab shows.</summary>
    public class UltraTabPageControl : Panel
    {
        public UltraTab Tab { get; internal set; }
    }

    /// <summary>Controls on this page show on every tab of the control.</summary>
    public class UltraTabSharedControlsPage : Panel
    {
    }

    public class UltraTab
    {
        internal UltraTabControl Owner;
        internal readonly ToolStripButton Button = new ToolStripButton { DisplayStyle = ToolStripItemDisplayStyle.Text };
        private UltraTabPageControl page;

        public UltraTab() { Button.Click += (s, e) => { Owner?.Select(this, true); Owner?.RaiseClick(); }; }
        public UltraTab(string key) : this() { Key = key; }
        public UltraTab(string key, string text) : this(key) { Text = text; }

        public string Key { get; set; } = "";
        public string Text { get { return Button.Text; } set { Button.Text = value; } }
        public string ToolTipText { get { return Button.ToolTipText; } set { Button.ToolTipText = value; } }
        /// <summary>
        /// Only Appearance.Image is shown here, picked up by ShowImages when the tab row paints;
        /// other appearance settings such as colors are ignored, unlike the library, which draws
        /// the tab with them.
        /// </summary>
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public int Index { get { return Owner == null ? -1 : Owner.Tabs.IndexOf(this); } }

        public UltraTabPageControl TabPage
        {
            get { return page; }
            set { page = value; if (page != null) page.Tab = this; }
        }

        public bool Visible
        {
            get { return Button.Available; }
            set { Button.Available = value; if (!value && Selected) Owner?.SelectFirstVisible(); }
        }

        public bool Selected
        {
            get { return Owner != null && Owner.SelectedTab == this; }
            set { if (value) Owner?.Select(this, false); }
        }

        public bool Active
        {
            get { return Owner != null && Owner.ActiveTab == this; }
            set { if (value) Owner?.Select(this, false); }
        }
    }

    public class UltraTabsCollection : System.Collections.CollectionBase
    {
        private readonly UltraTabControl owner;
        internal UltraTabsCollection(UltraTabControl owner) { this.owner = owner; }

        public UltraTab this[int index] { get { return (UltraTab)List[index]; } }
        public UltraTab this[string key]
        {
            get
            {
                var t = Find(key);
                if (t == null) throw new ArgumentException("No tab with key " + key);
                return t;
            }
        }

        private UltraTab Find(string key)
        {
            foreach (UltraTab t in List) if (string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)) return t;
            return null;
        }

        public int IndexOf(UltraTab tab) { return List.IndexOf(tab); }

        public UltraTab Add(string key, string text = null)
        {
            if (!string.IsNullOrEmpty(key) && Find(key) != null) throw new ArgumentException("Key already exists: " + key);
            var t = new UltraTab(key, text ?? key) { TabPage = new UltraTabPageControl() };
            List.Add(t);
            return t;
        }

        public void AddRange(UltraTab[] tabs) { foreach (var t in tabs) List.Add(t); }
        public void Remove(UltraTab tab) { if (tab != null) List.Remove(tab); }

        protected override void OnInsertComplete(int index, object value) { owner.Attach((UltraTab)value, index); }
        protected override void OnRemoveComplete(int index, object value) { owner.Detach((UltraTab)value); }
        protected override void OnClear()
        {
            owner.Clearing = true;
            try { foreach (UltraTab t in new System.Collections.ArrayList(List)) owner.Detach(t); }
            finally { owner.Clearing = false; }
        }
    }

    /// <summary>A tab control: a row of tab buttons, and the selected tab's page below it.</summary>
    public class UltraTabControl : Control, ISupportInitialize
    {
        private readonly ToolStrip header = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden, Dock = DockStyle.None, AutoSize = false, RenderMode = ToolStripRenderMode.System, CanOverflow = true };
        private UltraTab selected, active;
        private bool initializing;
        internal bool Clearing;
        private UltraTabSharedControlsPage shared;
        private readonly List<Control> sharedControls = new List<Control>();

        public UltraTabControl()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            Tabs = new UltraTabsCollection(this);
            header.Height = 24;
            header.Paint += (s, e) => ShowImages();
            // a click on the tab row is a mouse event of the control (the code opens its tab menu on MouseUp)
            header.MouseUp += (s, e) => OnMouseUp(new MouseEventArgs(e.Button, e.Clicks, e.X + header.Left, e.Y + header.Top, e.Delta));
            Controls.Add(header);
        }

        public event SelectedTabChangedEventHandler SelectedTabChanged;
        public event ActiveTabChangingEventHandler ActiveTabChanging;
        public event ActiveTabChangedEventHandler ActiveTabChanged;

        public UltraTabsCollection Tabs { get; }
        /// <summary>
        /// ViewStyle and the settings below it are stored but never read, so the header is always a
        /// plain ToolStrip of text or image buttons; in the library they change the tab style, and
        /// AutoSelect selects a tab when the mouse rests over it for AutoSelectDelay milliseconds.
        /// </summary>
        public ViewStyle ViewStyle { get; set; }
        public NavigationStyle NavigationStyle { get; set; }
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public Color BackColorInternal { get { return BackColor; } set { BackColor = value; } }
        public Infragistics.Win.DefaultableBoolean AutoSelect { get; set; }
        public int AutoSelectDelay { get; set; }
        public Infragistics.Win.DefaultableBoolean UseHotTracking { get; set; }
        public Infragistics.Win.UltraWinTabs.ScrollButtonStyle ScrollButtonStyle { get; set; }

        public UltraTabSharedControlsPage SharedControlsPage
        {
            get { return shared; }
            set
            {
                shared = value;
                if (shared == null) return;
                shared.Visible = false;
                foreach (Control c in shared.Controls) sharedControls.Add(c);
                shared.ControlAdded += (s, e) => { if (!sharedControls.Contains(e.Control)) sharedControls.Add(e.Control); };
            }
        }

        public UltraTab SelectedTab { get { return selected; } set { if (value != null) Select(value, false); } }
        internal UltraTab ActiveTab { get { return active; } }

        internal void Attach(UltraTab tab, int index)
        {
            tab.Owner = this;
            header.Items.Insert(Math.Min(index, header.Items.Count), tab.Button);
            if (tab.TabPage != null)
            {
                tab.TabPage.Visible = false;
                if (tab.TabPage.Parent != this) Controls.Add(tab.TabPage);
            }
            if (selected == null && tab.Visible) Select(tab, false);
        }

        internal void Detach(UltraTab tab)
        {
            header.Items.Remove(tab.Button);
            if (tab.TabPage != null && tab.TabPage.Parent == this) Controls.Remove(tab.TabPage);
            tab.Owner = null;
            if (tab == selected) { selected = null; active = null; if (!Clearing) SelectFirstVisible(); }
        }

        /// <summary>The shared page's controls show on the selected tab's page.</summary>
        private void MoveSharedControls()
        {
            var page = selected?.TabPage;
            if (page == null) return;
            foreach (var c in sharedControls) if (!c.IsDisposed && c.Parent != page) page.Controls.Add(c);
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            MoveSharedControls();
        }

        /// <summary>A click on a tab is a click on the control.</summary>
        internal void RaiseClick() { OnClick(EventArgs.Empty); }

        internal void SelectFirstVisible()
        {
            foreach (UltraTab t in Tabs) if (t.Visible && t != selected) { Select(t, false); return; }
        }

        internal void Select(UltraTab tab, bool byUser)
        {
            if (tab == null || tab.Owner != this) return;
            if (tab != active)
            {
                var ce = new ActiveTabChangingEventArgs(tab);
                if (!initializing) ActiveTabChanging?.Invoke(this, ce);
                if (ce.Cancel) return;
                active = tab;
                if (!initializing) ActiveTabChanged?.Invoke(this, new ActiveTabChangedEventArgs(tab));
            }
            if (tab == selected) return;
            selected = tab;
            foreach (UltraTab t in Tabs)
            {
                t.Button.Checked = t == tab;
                if (t.TabPage != null && t != tab) t.TabPage.Visible = false;
            }
            if (tab.TabPage != null)
            {
                MoveSharedControls();
                LayoutPages();
                tab.TabPage.Visible = true;
                tab.TabPage.BringToFront();
            }
            if (!initializing) SelectedTabChanged?.Invoke(this, new SelectedTabChangedEventArgs(tab));
        }

        /// <summary>Shows each tab's Appearance.Image on its button (images are set after the tab is added).</summary>
        private void ShowImages()
        {
            foreach (UltraTab t in Tabs)
            {
                var img = t.Appearance.Image as Image;
                if (ReferenceEquals(t.Button.Image, img)) continue;
                t.Button.Image = img;
                t.Button.DisplayStyle = img == null ? ToolStripItemDisplayStyle.Text : ToolStripItemDisplayStyle.ImageAndText;
            }
        }

        private void LayoutPages()
        {
            header.Bounds = new Rectangle(0, 0, Width, Math.Max(24, header.GetPreferredSize(Size.Empty).Height));
            var r = new Rectangle(0, header.Height, Width, Math.Max(0, Height - header.Height));
            foreach (UltraTab t in Tabs) if (t.TabPage != null) t.TabPage.Bounds = r;
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            LayoutPages();
        }

        /// <summary>No tab events while the designer sets the control up.</summary>
        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; MoveSharedControls(); LayoutPages(); }
    }
}
