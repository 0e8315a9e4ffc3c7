// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinToolbars
// (UltraToolbarsManager with toolbars, ribbon tabs and groups, and its tools), built on System.Windows.Forms.ToolStrip.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolbars
{
    public enum DockedPosition { Left, Right, Top, Bottom }
    public enum ToolDisplayStyle { Default, ImageAndText = 4 }
    public enum ToolbarStyle { Default, VisualStudio2005 }
    public enum FormDisplayStyle { Default, RoundedFlat, RoundedSizable, Office2007 }
    public enum MenuAnimationStyle { None }

    public class ToolEventArgs : EventArgs
    {
        public ToolEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; }
    }

    public class ToolClickEventArgs : ToolEventArgs
    {
        public ToolClickEventArgs(ToolBase tool) : base(tool) { }
    }

    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);
    public delegate void ToolEventHandler(object sender, ToolEventArgs e);

    public class ToolAppearances
    {
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
    }

    /// <summary>Caption, state and look of a tool; changes show at once on every place the tool appears.</summary>
    public class ToolPropsBase
    {
        internal readonly List<ToolStripItem> Items = new List<ToolStripItem>();
        internal UltraToolbarsManager Manager;
        private string caption = "", toolTipText = "";
        private bool enabled = true, visible = true;
        private ToolDisplayStyle displayStyle;

        public string Caption { get { return caption; } set { caption = value ?? ""; ApplyAll(); } }
        public bool Enabled { get { return enabled; } set { enabled = value; ApplyAll(); } }
        public bool Visible { get { return visible; } set { visible = value; ApplyAll(); } }
        public string ToolTipText { get { return toolTipText; } set { toolTipText = value ?? ""; ApplyAll(); } }
        public ToolDisplayStyle DisplayStyle { get { return displayStyle; } set { displayStyle = value; ApplyAll(); } }
        public string CustomizerCaption { get; set; }
        public ToolAppearances AppearancesSmall { get; } = new ToolAppearances();

        internal void ApplyAll() { foreach (var i in Items) Apply(i); }

        internal Image ResolveImage()
        {
            object img = AppearancesSmall.Appearance.Image;
            if (img is Image) return (Image)img;
            if (img is Icon) return ((Icon)img).ToBitmap();
            if (img is int && Manager != null)
            {
                var list = Manager.ImageListSmall ?? Manager.ImageListLarge;
                int idx = (int)img;
                if (list != null && idx >= 0 && idx < list.Images.Count) return list.Images[idx];
            }
            return null;
        }

        internal void Apply(ToolStripItem item)
        {
            item.Enabled = enabled;
            item.Available = visible;
            item.ToolTipText = toolTipText.Length > 0 ? toolTipText : caption.Replace("&", "");
            if (item is ToolStripTextBox || item is ToolStripComboBox) return;
            item.Text = caption;
            var img = ResolveImage();
            if (!ReferenceEquals(item.Image, img)) item.Image = img;
            // The tool's DisplayStyle is never read here: a tool shows image and text whenever an
            // image resolves, and text alone otherwise. In the library, DisplayStyle chooses what
            // a tool shows.
            item.DisplayStyle = img == null ? ToolStripItemDisplayStyle.Text : ToolStripItemDisplayStyle.ImageAndText;
        }
    }

    public class SharedProps : ToolPropsBase { }

    public class InstanceProps
    {
        public bool IsFirstInGroup { get; set; }
        public int Width { get; set; }
    }

    /// <summary>A tool. The manager's Tools hold one root tool per key; toolbars, ribbon groups and menus hold instances of it.</summary>
    public abstract class ToolBase
    {
        private readonly SharedProps ownProps = new SharedProps();
        internal ToolBase RootTool;

        protected ToolBase(string key) { Key = key; }

        public string Key { get; }
        public InstanceProps InstanceProps { get; } = new InstanceProps();
        public SharedProps SharedProps { get { return RootTool != null && RootTool != this ? RootTool.SharedProps : ownProps; } }
        internal ToolBase Root { get { return RootTool ?? this; } }

        /// <summary>Makes the control that shows this tool instance on a strip, or null for tools not shown.</summary>
        internal abstract ToolStripItem CreateItem(UltraToolbarsManager manager);
    }

    public class ButtonTool : ToolBase
    {
        public ButtonTool(string key) : base(key) { }
        internal override ToolStripItem CreateItem(UltraToolbarsManager manager)
        {
            var b = new ToolStripButton();
            b.Click += (s, e) => manager.OnToolClick(this);
            return b;
        }
    }

    public class StateButtonTool : ButtonTool
    {
        private bool isChecked;
        public StateButtonTool(string key) : base(key) { }
        /// <summary>
        /// The option set key is ignored, so each state button toggles on its own. In the library,
        /// state buttons in one option set act like radio buttons, so checking one unchecks the
        /// others.
        /// </summary>
        public StateButtonTool(string key, string optionSetKey) : base(key) { }

        public bool Checked
        {
            get { return ((StateButtonTool)Root).isChecked; }
            set
            {
                var root = (StateButtonTool)Root;
                root.isChecked = value;
                foreach (var i in root.SharedProps.Items) { var b = i as ToolStripButton; if (b != null) b.Checked = value; }
            }
        }

        internal override ToolStripItem CreateItem(UltraToolbarsManager manager)
        {
            var b = new ToolStripButton { Checked = Checked };
            b.Click += (s, e) => { Checked = !Checked; manager.OnToolClick(this); };
            return b;
        }
    }

    public class LabelTool : ToolBase
    {
        public LabelTool(string key) : base(key) { }
        internal override ToolStripItem CreateItem(UltraToolbarsManager manager)
        {
            var l = new ToolStripLabel();
            if (InstanceProps.Width > 0) { l.AutoSize = false; l.Width = InstanceProps.Width; l.TextAlign = ContentAlignment.MiddleLeft; }
            return l;
        }
    }

    public class TextBoxTool : ToolBase
    {
        private string text = "";
        private bool setting;
        public TextBoxTool(string key) : base(key) { }

        public string Text
        {
            get { return ((TextBoxTool)Root).text; }
            set
            {
                var root = (TextBoxTool)Root;
                root.text = value ?? "";
                root.setting = true;
                try { foreach (var i in root.SharedProps.Items) if (i is ToolStripTextBox && i.Text != root.text) i.Text = root.text; }
                finally { root.setting = false; }
            }
        }

        internal override ToolStripItem CreateItem(UltraToolbarsManager manager)
        {
            var t = new SizedTextBox { Text = Text, Want = InstanceProps.Width > 0 ? InstanceProps.Width : 100 };
            t.TextChanged += (s, e) =>
            {
                var root = (TextBoxTool)Root;
                if (root.setting || t.Text == root.text) return;
                Text = t.Text;
                manager.OnToolValueChanged(this);
            };
            return t;
        }
    }

    public class ComboBoxTool : ToolBase
    {
        private int index = -1;
        public ComboBoxTool(string key) : base(key) { }
        public Infragistics.Win.ValueList ValueList { get; set; } = new Infragistics.Win.ValueList();

        internal override ToolStripItem CreateItem(UltraToolbarsManager manager)
        {
            var c = new SizedComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Want = InstanceProps.Width > 0 ? InstanceProps.Width : 120 };
            var list = ((ComboBoxTool)Root).ValueList;
            // Items are copied from the value list only when the control is made, so items added
            // to ValueList afterwards never show. The library's combo follows changes to its value
            // list.
            if (list != null) foreach (Infragistics.Win.ValueListItem vi in list.ValueListItems) c.Items.Add(vi.DisplayText);
            // The chosen index is stored, but this stub gives no SelectedIndex or Value to read it
            // back, unlike the library's ComboBoxTool.
            c.SelectedIndexChanged += (s, e) => { ((ComboBoxTool)Root).index = c.SelectedIndex; manager.OnToolValueChanged(this); };
            return c;
        }
    }

    /// <summary>A text box of the tool's width (Mono sizes a hosted text box to its text otherwise).</summary>
    internal class SizedTextBox : ToolStripTextBox
    {
        public int Want;
        public override Size GetPreferredSize(Size constrainingSize) { return new Size(Want, base.GetPreferredSize(constrainingSize).Height); }
    }

    internal class SizedComboBox : ToolStripComboBox
    {
        public int Want;
        public override Size GetPreferredSize(Size constrainingSize) { return new Size(Want, base.GetPreferredSize(constrainingSize).Height); }
    }

    /// <summary>A task pane; the forms give it no content, so it is not shown.</summary>
    public class TaskPaneTool : ToolBase
    {
        public TaskPaneTool(string key) : base(key) { }
        internal override ToolStripItem CreateItem(UltraToolbarsManager manager) { return null; }
    }

    /// <summary>Tools keyed by Key (case-insensitive).</summary>
    public class ToolsCollection : System.Collections.CollectionBase
    {
        private readonly UltraToolbarsManager manager;
        internal ToolsCollection(UltraToolbarsManager manager) { this.manager = manager; }

        public ToolBase this[int index] { get { return (ToolBase)List[index]; } }
        public ToolBase this[string key]
        {
            get
            {
                var t = Find(key);
                if (t == null) throw new KeyNotFoundException("No tool with key " + key);
                return t;
            }
        }

        internal ToolBase Find(string key)
        {
            foreach (ToolBase t in List) if (string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)) return t;
            return null;
        }

        public void AddRange(ToolBase[] tools) { foreach (var t in tools) List.Add(t); }

        protected override void OnInsertComplete(int index, object value)
        {
            if (manager != null) ((ToolBase)value).SharedProps.Manager = manager;
        }
    }

    public class UltraToolbar
    {
        internal UltraToolbarsManager Manager;
        internal ToolStrip Strip;
        private bool visible = true;

        public UltraToolbar(string key) { Key = key; Text = key; NonInheritedTools = new ToolsCollection(null); }
        public string Key { get; }
        public string Text { get; set; }
        public ToolsCollection NonInheritedTools { get; }
        /// <summary>
        /// DockedColumn, DockedRow, FloatingLocation and FloatingSize are only stored. Build docks
        /// each toolbar on its edge in list order and none floats, while the library places
        /// toolbars by row and column and can float them.
        /// </summary>
        public int DockedColumn { get; set; }
        public int DockedRow { get; set; }
        public DockedPosition DockedPosition { get; set; } = DockedPosition.Top;
        public Point FloatingLocation { get; set; }
        public Size FloatingSize { get; set; }
        public bool Visible { get { return visible; } set { visible = value; if (Strip != null) Strip.Visible = value; } }
    }

    public class UltraToolbarsCollection : List<UltraToolbar> { }

    public class RibbonGroup
    {
        public RibbonGroup(string key) { Key = key; Caption = key; Tools = new ToolsCollection(null); }
        public string Key { get; }
        public string Caption { get; set; }
        public ToolsCollection Tools { get; }
    }

    public class RibbonGroupsCollection : List<RibbonGroup> { }

    public class RibbonTab
    {
        public RibbonTab(string key) { Key = key; Caption = key; }
        public string Key { get; }
        public string Caption { get; set; }
        public RibbonGroupsCollection Groups { get; } = new RibbonGroupsCollection();
    }

    public class RibbonTabsCollection : List<RibbonTab> { }

    public class ToolArea
    {
        public ToolsCollection NonInheritedTools { get; } = new ToolsCollection(null);
    }

    public class ApplicationMenu
    {
        public ToolArea ToolAreaLeft { get; } = new ToolArea();
    }

    public class QuickAccessToolbar
    {
        public ToolsCollection NonInheritedTools { get; } = new ToolsCollection(null);
    }

    public class Ribbon
    {
        public RibbonTabsCollection NonInheritedRibbonTabs { get; } = new RibbonTabsCollection();
        public ApplicationMenu ApplicationMenu { get; } = new ApplicationMenu();
        public QuickAccessToolbar QuickAccessToolbar { get; } = new QuickAccessToolbar();
        public bool Visible { get; set; }
    }

    /// <summary>
    /// None of these settings is read: strips built by this stub have hidden grips and cannot be
    /// moved, hidden or customized by the user, whatever is set here. The library uses these
    /// settings to allow or forbid those actions.
    /// </summary>
    public class ToolbarSettings
    {
        public Infragistics.Win.DefaultableBoolean AllowCustomize { get; set; }
        public Infragistics.Win.DefaultableBoolean AllowDockBottom { get; set; }
        public Infragistics.Win.DefaultableBoolean AllowDockLeft { get; set; }
        public Infragistics.Win.DefaultableBoolean AllowDockRight { get; set; }
        public Infragistics.Win.DefaultableBoolean AllowDockTop { get; set; }
        public Infragistics.Win.DefaultableBoolean AllowFloating { get; set; }
        public Infragistics.Win.DefaultableBoolean AllowHiding { get; set; }
        public Infragistics.Win.UIElementBorderStyle BorderStyleDocked { get; set; }
        public Infragistics.Win.DefaultableBoolean FillEntireRow { get; set; }
    }

    /// <summary>A form edge that holds the manager's docked toolbars (and the ribbon, on the top edge).</summary>
    public class UltraToolbarsDockArea : Panel
    {
        private DockedPosition position;
        public UltraToolbarsManager ToolbarsManager { get; set; }
        public int InitialResizeAreaExtent { get; set; }
        public DockedPosition DockedPosition
        {
            get { return position; }
            set
            {
                position = value;
                Dock = value == DockedPosition.Left ? DockStyle.Left : value == DockedPosition.Right ? DockStyle.Right
                     : value == DockedPosition.Bottom ? DockStyle.Bottom : DockStyle.Top;
            }
        }
    }

    /// <summary>
    /// Shows its toolbars as ToolStrips and its ribbon as tab pages of tool strips (one section per group),
    /// with the application menu and quick access tools in a strip above. A click on a tool raises ToolClick
    /// with that tool; a state button toggles Checked first.
    /// </summary>
    public class UltraToolbarsManager : Component, ISupportInitialize
    {
        private Form hostForm;
        private readonly List<ToolStrip> strips = new List<ToolStrip>();

        public UltraToolbarsManager() { Tools = new ToolsCollection(this); }
        public UltraToolbarsManager(IContainer container) : this() { container?.Add(this); }

        public event ToolClickEventHandler ToolClick;
        public event ToolEventHandler ToolValueChanged;

        public ToolsCollection Tools { get; }
        public UltraToolbarsCollection Toolbars { get; } = new UltraToolbarsCollection();
        public Ribbon Ribbon { get; } = new Ribbon();
        public ToolbarSettings ToolbarSettings { get; } = new ToolbarSettings();
        public ContainerControl DockWithinContainer { get; set; }
        public Type DockWithinContainerBaseType { get; set; }
        public int DesignerFlags { get; set; }
        public FormDisplayStyle FormDisplayStyle { get; set; }
        public ToolbarStyle Style { get; set; }
        public MenuAnimationStyle MenuAnimationStyle { get; set; }
        public bool Office2007UICompatibility { get; set; }
        public int ShowFullMenusDelay { get; set; }
        public Size ImageSizeSmall { get; set; }
        public ImageList ImageListSmall { get; set; }
        public ImageList ImageListLarge { get; set; }

        internal void OnToolClick(ToolBase tool) { if (tool.SharedProps.Enabled) ToolClick?.Invoke(this, new ToolClickEventArgs(tool)); }
        internal void OnToolValueChanged(ToolBase tool) { ToolValueChanged?.Invoke(this, new ToolEventArgs(tool)); }

        private void AddItems(ToolStrip strip, ToolsCollection tools, bool large)
        {
            for (int i = 0; i < tools.Count; i++)
            {
                var tool = tools[i];
                if (tool.InstanceProps.IsFirstInGroup && strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                var item = Bind(tool);
                if (item == null) continue;
                if (large) { item.TextImageRelation = TextImageRelation.ImageAboveText; item.ImageScaling = ToolStripItemImageScaling.None; }
                strip.Items.Add(item);
            }
        }

        /// <summary>Links an instance to the root tool of its key and makes its item.</summary>
        private ToolStripItem Bind(ToolBase tool)
        {
            var root = Tools.Find(tool.Key);
            if (root != null && root != tool) tool.RootTool = root;
            var item = tool.CreateItem(this);
            if (item == null) return null;
            var props = tool.SharedProps;
            props.Manager = this;
            props.Items.Add(item);
            props.Apply(item);
            return item;
        }

        private ToolStrip NewStrip()
        {
            var s = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden, RenderMode = ToolStripRenderMode.System, ShowItemToolTips = true };
            strips.Add(s);
            return s;
        }

        private UltraToolbarsDockArea FindArea(DockedPosition pos)
        {
            if (DockWithinContainer == null) return null;
            foreach (Control c in DockWithinContainer.Controls)
            {
                var a = c as UltraToolbarsDockArea;
                if (a != null && a.ToolbarsManager == this && a.DockedPosition == pos) return a;
            }
            return null;
        }

        /// <summary>Puts a strip (or the ribbon panel) on an edge: into the dock area for that edge, or on the container.</summary>
        private void Place(Control c, DockedPosition pos)
        {
            var area = FindArea(pos);
            bool vertical = pos == DockedPosition.Left || pos == DockedPosition.Right;
            c.Dock = pos == DockedPosition.Left ? DockStyle.Left : pos == DockedPosition.Right ? DockStyle.Right
                   : pos == DockedPosition.Bottom ? DockStyle.Bottom : DockStyle.Top;
            if (area == null) { DockWithinContainer?.Controls.Add(c); return; }
            area.Controls.Add(c);
            int extent = 0;
            foreach (Control x in area.Controls) extent += vertical ? x.Width : x.Height;
            if (vertical) area.Width = extent; else area.Height = extent;
        }

        private void Build()
        {
            if (DockWithinContainer == null) return;
            foreach (var pos in new[] { DockedPosition.Left, DockedPosition.Right, DockedPosition.Top, DockedPosition.Bottom })
            {
                var area = FindArea(pos);
                if (area != null && area.Controls.Count == 0) { if (pos == DockedPosition.Left || pos == DockedPosition.Right) area.Width = 0; else area.Height = 0; }
            }

            if (Ribbon.Visible) BuildRibbon();

            foreach (var tb in Toolbars)
            {
                var strip = NewStrip();
                tb.Strip = strip;
                tb.Manager = this;
                bool vertical = tb.DockedPosition == DockedPosition.Left || tb.DockedPosition == DockedPosition.Right;
                if (vertical) strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow;
                AddItems(strip, tb.NonInheritedTools, false);
                strip.Visible = tb.Visible;
                Place(strip, tb.DockedPosition);
            }

            hostForm = DockWithinContainer as Form ?? DockWithinContainer.FindForm();
            if (hostForm != null) hostForm.Shown += (s, e) => RefreshAll();
        }

        private void BuildRibbon()
        {
            // The ribbon is imitated by a fixed-height panel holding a plain TabControl, with one
            // page per ribbon tab, rather than the library's drawn Office-style ribbon.
            var panel = new Panel { Height = 24 + 96 };
            var tabs = new TabControl { Dock = DockStyle.Fill };
            foreach (var rt in Ribbon.NonInheritedRibbonTabs)
            {
                var page = new TabPage(rt.Caption.Replace("&", "")) { Text = rt.Caption.Replace("&", "") };
                var strip = NewStrip();
                strip.Dock = DockStyle.Fill;
                strip.AutoSize = false;
                foreach (var g in rt.Groups)
                {
                    if (strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                    strip.Items.Add(new ToolStripLabel(g.Caption.Replace("&", "")) { Font = new Font(strip.Font, FontStyle.Bold), ForeColor = SystemColors.GrayText });
                    AddItems(strip, g.Tools, true);
                }
                page.Controls.Add(strip);
                tabs.TabPages.Add(page);
            }
            tabs.SelectedIndexChanged += (s, e) => RefreshAll();

            var top = NewStrip();
            top.Dock = DockStyle.Top;
            var appTools = Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools;
            if (appTools.Count > 0)
            {
                // The application menu becomes a drop-down button captioned "Menu" on the strip
                // above the tabs, not the library's application button.
                var menu = new ToolStripDropDownButton("Menu") { ShowDropDownArrow = true };
                for (int i = 0; i < appTools.Count; i++)
                {
                    var tool = appTools[i];
                    var root = Tools.Find(tool.Key);
                    if (root != null && root != tool) tool.RootTool = root;
                    var mi = new ToolStripMenuItem();
                    var t = tool;
                    mi.Click += (s, e) => { var sb = t as StateButtonTool; if (sb != null) sb.Checked = !sb.Checked; OnToolClick(t); };
                    t.SharedProps.Manager = this;
                    t.SharedProps.Items.Add(mi);
                    t.SharedProps.Apply(mi);
                    menu.DropDownItems.Add(mi);
                }
                top.Items.Add(menu);
                top.Items.Add(new ToolStripSeparator());
            }
            AddItems(top, Ribbon.QuickAccessToolbar.NonInheritedTools, false);

            panel.Controls.Add(tabs);
            panel.Controls.Add(top);
            Place(panel, DockedPosition.Top);
        }

        /// <summary>Shows captions, images and states as they are now (images may be set after the form is built).</summary>
        private void RefreshAll()
        {
            foreach (ToolBase t in Tools) t.SharedProps.ApplyAll();
        }

        public void BeginInit() { }
        /// <summary>
        /// All strips and the ribbon are built once here, so toolbars, ribbon tabs or tools added
        /// to the collections after EndInit never appear. The library's manager shows toolbars and
        /// tools added at run time.
        /// </summary>
        public void EndInit() { Build(); }
    }
}
