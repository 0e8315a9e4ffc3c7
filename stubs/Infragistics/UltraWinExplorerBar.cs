// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinExplorerBar
// (UltraExplorerBar with groups and items), built on System.Windows.Forms.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public enum UltraExplorerBarStyle { ExplorerBar, OutlookNavigationPane }
    public enum UltraExplorerBarViewStyle { Default, Office2003 }
    public enum GroupStyle { Default, SmallImagesWithText, ControlContainer = 6 }
    public enum AnimationSpeed { Default, Medium }

    public class ItemEventArgs : EventArgs
    {
        public ItemEventArgs(UltraExplorerBarItem item) { Item = item; }
        public UltraExplorerBarItem Item { get; }
    }

    public class GroupEventArgs : EventArgs
    {
        public GroupEventArgs(UltraExplorerBarGroup group) { Group = group; }
        public UltraExplorerBarGroup Group { get; }
    }

    public delegate void ItemClickEventHandler(object sender, ItemEventArgs e);
    public delegate void GroupClickEventHandler(object sender, GroupEventArgs e);

    public class AppearancesHolder
    {
        public Infragistics.Win.Appearance Appearance { get; set; } = new Infragistics.Win.Appearance();
        public Infragistics.Win.Appearance HeaderAppearance { get; set; } = new Infragistics.Win.Appearance();
    }

    public class GroupSettings
    {
        public GroupStyle Style { get; set; }
        public AppearancesHolder AppearancesSmall { get; } = new AppearancesHolder();
    }

    public class ItemSettings
    {
        public AppearancesHolder AppearancesSmall { get; } = new AppearancesHolder();
    }

    /// <summary>A panel that a ControlContainer group shows as its content.</summary>
    public class UltraExplorerBarContainerControl : Panel
    {
    }

    public class UltraExplorerBarItem
    {
        internal UltraExplorerBarGroup OwnerGroup;
        public UltraExplorerBarItem() { }
        public UltraExplorerBarItem(string key, string text) { Key = key; Text = text; }
        public string Key { get; set; } = "";
        public string Text { get; set; } = "";
        public ItemSettings Settings { get; } = new ItemSettings();
        public UltraExplorerBarGroup Group { get { return OwnerGroup; } }
        internal LinkLabel Link;

        /// <summary>The item's own image, else the group's item image.</summary>
        internal Image Image
        {
            // Only the item's and its group's settings are consulted; the bar's own ItemSettings
            // is never read, while Infragistics also falls back to the settings on the bar.
            get { return (Settings.AppearancesSmall.Appearance.Image ?? OwnerGroup?.ItemSettings.AppearancesSmall.Appearance.Image) as Image; }
        }
    }

    public class UltraExplorerBarItemsCollection : System.Collections.CollectionBase
    {
        private readonly UltraExplorerBarGroup group;
        internal UltraExplorerBarItemsCollection(UltraExplorerBarGroup group) { this.group = group; }

        public UltraExplorerBarItem this[int index] { get { return (UltraExplorerBarItem)List[index]; } }
        public UltraExplorerBarItem this[string key]
        {
            get
            {
                foreach (UltraExplorerBarItem i in List) if (string.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase)) return i;
                throw new ArgumentException("No item with key " + key);
            }
        }

        private bool Contains(string key) { foreach (UltraExplorerBarItem i in List) if (string.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase)) return true; return false; }

        public UltraExplorerBarItem Add(string key, string text)
        {
            if (!string.IsNullOrEmpty(key) && Contains(key)) throw new ArgumentException("Key already exists: " + key);
            var it = new UltraExplorerBarItem(key, text);
            List.Add(it);
            return it;
        }

        protected override void OnInsertComplete(int index, object value) { ((UltraExplorerBarItem)value).OwnerGroup = group; group.Changed(); }
        protected override void OnRemoveComplete(int index, object value) { group.Changed(); }
        protected override void OnClearComplete() { group.Changed(); }
    }

    public class UltraExplorerBarGroup
    {
        internal UltraExplorerBar Bar;
        internal readonly Button Header = new Button { FlatStyle = FlatStyle.Flat, TextAlign = ContentAlignment.MiddleLeft, Height = 24 };
        internal FlowLayoutPanel ItemPanel;
        private UltraExplorerBarContainerControl container;
        private bool expanded = true;
        internal int ContainerHeight;

        public UltraExplorerBarGroup()
        {
            Items = new UltraExplorerBarItemsCollection(this);
            Header.Click += (s, e) => Bar?.OnHeaderClick(this);
        }
        public UltraExplorerBarGroup(string key) : this() { Key = key; }

        public string Key { get; set; } = "";
        public string Text { get { return Header.Text; } set { Header.Text = value; } }
        public UltraExplorerBarItemsCollection Items { get; }
        public GroupSettings Settings { get; } = new GroupSettings();
        public ItemSettings ItemSettings { get; } = new ItemSettings();

        public UltraExplorerBarContainerControl Container
        {
            get { return container; }
            set { container = value; if (value != null) ContainerHeight = value.Height; Bar?.PerformLayout(); }
        }

        public bool Expanded { get { return expanded; } set { expanded = value; Bar?.PerformLayout(); } }

        internal Control Content
        {
            get
            {
                if (container != null) return container;
                if (ItemPanel == null)
                {
                    ItemPanel = new FlowLayoutPanel { FlowDirection = FlowDirection.TopDown, WrapContents = false, AutoScroll = true, BackColor = SystemColors.Window };
                    ItemPanel.Paint += PaintImages;
                    Fill();
                }
                return ItemPanel;
            }
        }

        /// <summary>Shows the header and item images as they are set now.</summary>
        internal void ShowImages()
        {
            // Of an Appearance only the Image is used in this stub; colors, fonts and other
            // appearance settings have no effect, unlike in Infragistics.
            var head = Settings.AppearancesSmall.HeaderAppearance.Image as Image;
            if (!ReferenceEquals(Header.Image, head)) { Header.Image = head; Header.ImageAlign = ContentAlignment.MiddleLeft; Header.TextImageRelation = TextImageRelation.ImageBeforeText; }
            foreach (UltraExplorerBarItem it in Items)
            {
                if (it.Link == null) continue;
                var img = it.Image;
                if (ReferenceEquals(it.Link.Tag, img)) continue;
                it.Link.Tag = img;
                it.Link.Margin = new Padding(8 + (img == null ? 0 : img.Width + 2), 3, 3, 3);
                if (img != null) it.Link.MinimumSize = new Size(0, img.Height + 2);
                ItemPanel.Invalidate();
            }
        }

        /// <summary>Draws each item's image in the margin left of its link (Mono's LinkLabel misplaces text that Padding moves).</summary>
        private void PaintImages(object sender, PaintEventArgs e)
        {
            foreach (UltraExplorerBarItem it in Items)
                if (it.Link?.Tag is Image img) e.Graphics.DrawImage(img, it.Link.Left - img.Width - 2, it.Link.Top + (it.Link.Height - img.Height) / 2, img.Width, img.Height);
        }

        /// <summary>The height the item links take, each as tall as its text or image.</summary>
        internal int ItemsHeight
        {
            get
            {
                int h = 6;
                foreach (Control c in ItemPanel.Controls) h += Math.Max(c.Height, Math.Max(c.PreferredSize.Height, c.MinimumSize.Height)) + c.Margin.Vertical;
                return h;
            }
        }

        internal void Changed()
        {
            if (ItemPanel != null) Fill();
            Bar?.PerformLayout();
        }

        private void Fill()
        {
            ItemPanel.SuspendLayout();
            ItemPanel.Controls.Clear();
            foreach (UltraExplorerBarItem it in Items)
            {
                var item = it;
                var link = new LinkLabel { Text = item.Text, AutoSize = true, Margin = new Padding(8, 3, 3, 3), LinkBehavior = LinkBehavior.HoverUnderline, UseMnemonic = false };
                link.LinkClicked += (s, e) => Bar?.OnItemClick(item);
                item.Link = link;
                ItemPanel.Controls.Add(link);
            }
            ItemPanel.ResumeLayout();
        }
    }

    public class UltraExplorerBarGroupsCollection : System.Collections.CollectionBase
    {
        private readonly UltraExplorerBar bar;
        internal UltraExplorerBarGroupsCollection(UltraExplorerBar bar) { this.bar = bar; }

        public UltraExplorerBarGroup this[int index] { get { return (UltraExplorerBarGroup)List[index]; } }
        public UltraExplorerBarGroup this[string key]
        {
            get
            {
                foreach (UltraExplorerBarGroup g in List) if (string.Equals(g.Key, key, StringComparison.OrdinalIgnoreCase)) return g;
                throw new ArgumentException("No group with key " + key);
            }
        }
        public int IndexOf(UltraExplorerBarGroup g) { return List.IndexOf(g); }

        private bool Contains(string key) { foreach (UltraExplorerBarGroup g in List) if (string.Equals(g.Key, key, StringComparison.OrdinalIgnoreCase)) return true; return false; }

        public UltraExplorerBarGroup Add(string key, string text)
        {
            if (!string.IsNullOrEmpty(key) && Contains(key)) throw new ArgumentException("Key already exists: " + key);
            var g = new UltraExplorerBarGroup(key) { Text = text };
            List.Add(g);
            return g;
        }
        public void AddRange(UltraExplorerBarGroup[] groups) { foreach (var g in groups) List.Add(g); }

        protected override void OnInsertComplete(int index, object value) { bar.Attach((UltraExplorerBarGroup)value); }
        protected override void OnRemoveComplete(int index, object value) { bar.Detach((UltraExplorerBarGroup)value); }
        protected override void OnClear() { foreach (UltraExplorerBarGroup g in new System.Collections.ArrayList(List)) bar.Detach(g); }
    }

    /// <summary>
    /// Groups stacked as header buttons; a group shows its items (links that raise ItemClick with the item)
    /// or its container control. As a navigation pane only the selected group's content shows.
    /// </summary>
    public class UltraExplorerBar : Panel, ISupportInitialize
    {
        private UltraExplorerBarGroup selectedGroup;

        public UltraExplorerBar()
        {
            Groups = new UltraExplorerBarGroupsCollection(this);
            AutoScroll = true;
            BackColor = SystemColors.Control;
        }

        public event ItemClickEventHandler ItemClick;
        public event GroupClickEventHandler GroupClick;

        public UltraExplorerBarGroupsCollection Groups { get; }
        public GroupSettings GroupSettings { get; } = new GroupSettings();
        public ItemSettings ItemSettings { get; } = new ItemSettings();
        public UltraExplorerBarStyle Style { get { return style; } set { style = value; PerformLayout(); } }
        private UltraExplorerBarStyle style;
        public UltraExplorerBarViewStyle ViewStyle { get; set; }
        /// <summary>
        /// ViewStyle, AnimationSpeed, BorderStyle, ShowDefaultContextMenu and AcceptsFocus are only
        /// stored in this stub, so groups expand at once and no context menu is shown, whereas
        /// Infragistics applies these settings.
        /// </summary>
        public AnimationSpeed AnimationSpeed { get; set; }
        public new Infragistics.Win.UIElementBorderStyle BorderStyle { get; set; }
        public bool ShowDefaultContextMenu { get; set; }
        public Infragistics.Win.DefaultableBoolean AcceptsFocus { get; set; }

        /// <summary>
        /// Internal here, while Infragistics exposes SelectedGroup publicly, so outside code can't
        /// set the selected group of this stub.
        /// </summary>
        internal UltraExplorerBarGroup SelectedGroup
        {
            get { return selectedGroup; }
            set { selectedGroup = value; PerformLayout(); }
        }

        private bool IsPane { get { return style == UltraExplorerBarStyle.OutlookNavigationPane; } }

        internal void Attach(UltraExplorerBarGroup g)
        {
            g.Bar = this;
            Controls.Add(g.Header);
            if (selectedGroup == null) selectedGroup = g;
            PerformLayout();
        }

        internal void Detach(UltraExplorerBarGroup g)
        {
            Controls.Remove(g.Header);
            if (g.Content.Parent == this) Controls.Remove(g.Content);
            g.Bar = null;
            if (selectedGroup == g) selectedGroup = Groups.Count > 0 ? Groups[0] : null;
            PerformLayout();
        }

        internal void OnHeaderClick(UltraExplorerBarGroup g)
        {
            if (IsPane) SelectedGroup = g; else g.Expanded = !g.Expanded;
            GroupClick?.Invoke(this, new GroupEventArgs(g));
        }

        internal void OnItemClick(UltraExplorerBarItem item)
        {
            ItemClick?.Invoke(this, new ItemEventArgs(item));
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (Groups == null) return;
            int w = ClientSize.Width, headers = 0;
            foreach (UltraExplorerBarGroup g in Groups) headers += g.Header.Height;
            int y = AutoScrollPosition.Y;
            foreach (UltraExplorerBarGroup g in Groups)
            {
                var content = g.Content;
                if (content.Parent != this) Controls.Add(content);
                g.ShowImages();
                g.Header.SetBounds(0, y, w, g.Header.Height);
                y += g.Header.Height;
                // In pane style the selected group's content sits right under its own header,
                // between the other headers, while the Infragistics navigation pane puts the
                // content above and the group buttons together below it.
                bool show = IsPane ? g == selectedGroup : g.Expanded;
                if (show)
                {
                    int h = IsPane ? Math.Max(40, ClientSize.Height - headers)
                        : g.Container != null ? Math.Max(40, g.ContainerHeight) : g.ItemsHeight;
                    content.SetBounds(0, y, w, h);
                    y += h;
                }
                content.Visible = show;
            }
            if (!IsPane) AutoScrollMinSize = new Size(0, y - AutoScrollPosition.Y);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (UltraExplorerBarGroup g in Groups) g.ShowImages();
        }

        public void BeginInit() { }
        public void EndInit() { PerformLayout(); }
    }
}
