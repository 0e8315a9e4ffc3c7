// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinListView (UltraListView), built on System.Windows.Forms.ListView.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinListView
{
    public enum UltraListViewStyle { Details }
    public enum CheckBoxStyle { None, CheckBox }

    public class UltraListViewMainColumn
    {
        internal ColumnHeader Header = new ColumnHeader();
        public string Key { get { return Header.Text; } set { Header.Text = value; } }
        public int Width { get { return Header.Width; } set { Header.Width = value; } }
        /// <summary>
        /// This appearance is stored but never applied to the items here, unlike the library, where
        /// it changes how the items draw.
        /// </summary>
        public Infragistics.Win.Appearance ItemAppearance { get; set; } = new Infragistics.Win.Appearance();
    }

    public class UltraListViewDetailsSettings
    {
        internal UltraListView Owner;
        private CheckBoxStyle style;
        public CheckBoxStyle CheckBoxStyle { get { return style; } set { style = value; Owner.Inner.CheckBoxes = value != CheckBoxStyle.None; } }
    }

    public class UltraListViewItemSettings
    {
        /// <summary>
        /// AllowEdit is stored but never read, and the inner ListView keeps label editing off, so
        /// items can't be edited in place whatever it is set to, unlike the library, where allowing
        /// edit lets the user change an item's text.
        /// </summary>
        public Infragistics.Win.DefaultableBoolean AllowEdit { get; set; }
    }

    public class UltraListViewItem
    {
        internal readonly ListViewItem Inner;
        internal UltraListViewItem(string key, object value) { Key = key; Value = value; Inner = new ListViewItem(Convert.ToString(value)) { Tag = this }; }
        public string Key { get; }
        public object Value { get; }
        public CheckState CheckState
        {
            get { return Inner.Checked ? CheckState.Checked : CheckState.Unchecked; }
            set { Inner.Checked = value == CheckState.Checked; }
        }
    }

    public class UltraListViewItemsCollection
    {
        private readonly UltraListView owner;
        private readonly List<UltraListViewItem> items = new List<UltraListViewItem>();
        internal UltraListViewItemsCollection(UltraListView owner) { this.owner = owner; }

        public int Count { get { return items.Count; } }
        public UltraListViewItem this[int index] { get { return items[index]; } }

        public UltraListViewItem Add(string key, object value)
        {
            if (!string.IsNullOrEmpty(key) && items.Exists(i => i.Key == key)) throw new ArgumentException("Key already exists: " + key);
            var it = new UltraListViewItem(key, value);
            items.Add(it);
            owner.Inner.Items.Add(it.Inner);
            return it;
        }
    }

    /// <summary>The items whose check box is checked, in list order.</summary>
    public class CheckedListViewItemsCollection
    {
        private readonly UltraListView owner;
        internal CheckedListViewItemsCollection(UltraListView owner) { this.owner = owner; }
        private List<UltraListViewItem> Current
        {
            get
            {
                var l = new List<UltraListViewItem>();
                for (int i = 0; i < owner.Items.Count; i++) if (owner.Items[i].CheckState == CheckState.Checked) l.Add(owner.Items[i]);
                return l;
            }
        }
        public int Count { get { return Current.Count; } }
        public UltraListViewItem this[int index] { get { return Current[index]; } }
    }

    /// <summary>A list view (details view, optional check boxes) of keyed items.</summary>
    public class UltraListView : UserControl, ISupportInitialize
    {
        internal readonly ListView Inner = new ListView { Dock = DockStyle.Fill, View = System.Windows.Forms.View.Details, FullRowSelect = true, HideSelection = false, HeaderStyle = ColumnHeaderStyle.Nonclickable };

        public UltraListView()
        {
            Items = new UltraListViewItemsCollection(this);
            CheckedItems = new CheckedListViewItemsCollection(this);
            ViewSettingsDetails = new UltraListViewDetailsSettings { Owner = this };
            Inner.Columns.Add(MainColumn.Header);
            Controls.Add(Inner);
        }

        public UltraListViewItemsCollection Items { get; }
        public CheckedListViewItemsCollection CheckedItems { get; }
        public UltraListViewMainColumn MainColumn { get; } = new UltraListViewMainColumn();
        public UltraListViewDetailsSettings ViewSettingsDetails { get; }
        public UltraListViewItemSettings ItemSettings { get; } = new UltraListViewItemSettings();

        /// <summary>Only the details view is used (the list view shows details).</summary>
        public UltraListViewStyle View { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
