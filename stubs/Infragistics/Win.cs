// Stand-in for the Infragistics WinForms library: the root namespace Infragistics.Win
// (appearances, value lists and the shared enums), built on System.Windows.Forms / System.Drawing.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default = 0, True = 1, False = 2 }
    public enum GradientStyle { Default, None, Vertical, Horizontal, BackwardDiagonal, ForwardDiagonal, Elliptical, Rectangular, Circular, VerticalBump, HorizontalBump }
    public enum GradientAlignment { Default, Element, Client, Form, Container }
    public enum Alpha { Default, UseAlphaLevel, Opaque, Transparent }
    public enum HAlign { Default, Left, Center, Right }
    public enum VAlign { Default, Top, Middle, Bottom }
    public enum UIElementBorderStyle { Default, None, Dotted, Dashed, Solid, Inset, Raised, InsetSoft, RaisedSoft, Etched, Rounded1, Rounded4, TwoColor, WindowsVista, Bump }
    public enum HeaderStyle { Default, Standard, WindowsXPCommand, XPThemed, WindowsVista }
    public enum TextTrimming { Default, None, Character, Word, EllipsisCharacter, EllipsisWord, EllipsisPath }
    public enum UIElementButtonStyle { Default, Flat, Borderless, Button, Button3D, PopupBorderless, Popup3D, Office2003ToolbarButton, Office2007Button, WindowsXPButton, WindowsVistaButton }

    /// <summary>Font settings of an appearance.</summary>
    public class FontData
    {
        public DefaultableBoolean Bold { get; set; }
        public DefaultableBoolean Italic { get; set; }
        public DefaultableBoolean Underline { get; set; }
        public DefaultableBoolean Strikeout { get; set; }
        public float SizeInPoints { get; set; }
        public string Name { get; set; }
        public string BoldAsString
        {
            get { return Bold.ToString(); }
            set { Bold = ParseBool(value); }
        }
        public string ItalicAsString
        {
            get { return Italic.ToString(); }
            set { Italic = ParseBool(value); }
        }
        public string UnderlineAsString
        {
            get { return Underline.ToString(); }
            set { Underline = ParseBool(value); }
        }
        static DefaultableBoolean ParseBool(string s)
        {
            DefaultableBoolean b;
            return Enum.TryParse(s, true, out b) ? b : DefaultableBoolean.Default;
        }
        public void Reset() { Bold = Italic = Underline = Strikeout = DefaultableBoolean.Default; SizeInPoints = 0; Name = null; }

        /// <summary>The font these settings give over a base font (null when they change nothing).</summary>
        public Font Apply(Font baseFont)
        {
            if (baseFont == null) return null;
            if (Bold == DefaultableBoolean.Default && Italic == DefaultableBoolean.Default && Underline == DefaultableBoolean.Default
                && Strikeout == DefaultableBoolean.Default && SizeInPoints <= 0 && string.IsNullOrEmpty(Name)) return null;
            FontStyle st = baseFont.Style;
            st = Set(st, FontStyle.Bold, Bold); st = Set(st, FontStyle.Italic, Italic);
            st = Set(st, FontStyle.Underline, Underline); st = Set(st, FontStyle.Strikeout, Strikeout);
            return new Font(string.IsNullOrEmpty(Name) ? baseFont.FontFamily.Name : Name, SizeInPoints > 0 ? SizeInPoints : baseFont.SizeInPoints, st, GraphicsUnit.Point);
        }
        static FontStyle Set(FontStyle st, FontStyle f, DefaultableBoolean b)
        {
            if (b == DefaultableBoolean.True) return st | f;
            if (b == DefaultableBoolean.False) return st & ~f;
            return st;
        }
    }

    /// <summary>Visual settings of an element; the grid and the controls read them when painting.</summary>
    public class AppearanceBase
    {
        FontData fontData = new FontData();
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public Color BackColorDisabled { get; set; }
        public Color ForeColor { get; set; }
        public Color ForeColorDisabled { get; set; }
        public Color BorderColor { get; set; }
        public Color BorderColor3DBase { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public GradientAlignment BackGradientAlignment { get; set; }
        public Alpha ThemedElementAlpha { get; set; }
        public Alpha ImageAlpha { get; set; }
        public Alpha BackColorAlpha { get; set; }
        public int AlphaLevel { get; set; }
        public HAlign TextHAlign { get; set; }
        public VAlign TextVAlign { get; set; }
        public HAlign ImageHAlign { get; set; }
        public VAlign ImageVAlign { get; set; }
        public TextTrimming TextTrimming { get; set; }
        public object Image { get; set; }
        public Image ImageBackground { get; set; }
        public System.Windows.Forms.Cursor Cursor { get; set; }
        public FontData FontData { get { return fontData; } }
        public string TextHAlignAsString
        {
            get { return TextHAlign.ToString(); }
            set { HAlign h; TextHAlign = Enum.TryParse(value, true, out h) ? h : HAlign.Default; }
        }
        public string TextVAlignAsString
        {
            get { return TextVAlign.ToString(); }
            set { VAlign v; TextVAlign = Enum.TryParse(value, true, out v) ? v : VAlign.Default; }
        }
        /// <summary>
        /// Only some properties go back to their defaults here. BackColorDisabled,
        /// ForeColorDisabled, BorderColor3DBase, the alpha, gradient alignment, image alignment and
        /// trimming settings, and Cursor keep their values, whereas the library's Reset restores
        /// every property of the appearance.
        /// </summary>
        public void Reset()
        {
            BackColor = BackColor2 = ForeColor = BorderColor = Color.Empty;
            BackGradientStyle = GradientStyle.Default; TextHAlign = HAlign.Default; TextVAlign = VAlign.Default;
            Image = null; ImageBackground = null; fontData.Reset();
        }
    }

    public class Appearance : AppearanceBase
    {
        public Appearance() { }
        public Appearance(string key) { Key = key; }
        public string Key { get; set; }
    }

    /// <summary>A value/display-text pair of a value list.</summary>
    public class ValueListItem
    {
        public ValueListItem() { }
        public ValueListItem(object dataValue) { DataValue = dataValue; }
        public ValueListItem(object dataValue, string displayText) { DataValue = dataValue; DisplayText = displayText; }
        public object DataValue { get; set; }
        string displayText;
        public string DisplayText
        {
            get { return displayText ?? (DataValue == null ? "" : Convert.ToString(DataValue)); }
            set { displayText = value; }
        }
        public object Tag { get; set; }
        public Appearance Appearance { get; set; }
        public int Index { get; internal set; }
        public override string ToString() { return DisplayText; }
    }

    public class ValueListItemsCollection : IEnumerable
    {
        readonly List<ValueListItem> items = new List<ValueListItem>();
        internal event EventHandler Changed;
        void OnChanged()
        {
            for (int i = 0; i < items.Count; i++) items[i].Index = i;
            if (Changed != null) Changed(this, EventArgs.Empty);
        }
        public int Count { get { return items.Count; } }
        public ValueListItem this[int index] { get { return items[index]; } }
        public ValueListItem Add(object dataValue) { return Add(new ValueListItem(dataValue)); }
        public ValueListItem Add(object dataValue, string displayText) { return Add(new ValueListItem(dataValue, displayText)); }
        public ValueListItem Add(ValueListItem item) { items.Add(item); OnChanged(); return item; }
        public void AddRange(ValueListItem[] list) { items.AddRange(list); OnChanged(); }
        public void Insert(int index, object dataValue, string displayText) { items.Insert(index, new ValueListItem(dataValue, displayText)); OnChanged(); }
        public void Remove(ValueListItem item) { items.Remove(item); OnChanged(); }
        public void RemoveAt(int index) { items.RemoveAt(index); OnChanged(); }
        public void Clear() { items.Clear(); OnChanged(); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
        internal List<ValueListItem> List { get { return items; } }
    }

    public enum ValueListDisplayStyle { Default, DisplayText, Picture, PictureAndDisplayText, DataValue, DataValueAndDisplayText, DisplayTextAndPicture }
    public enum ValueListSortStyle { None, Ascending, Descending }

    /// <summary>A list of values shown by their display texts (grid drop-down columns, combo editors).</summary>
    public class ValueList
    {
        readonly ValueListItemsCollection items = new ValueListItemsCollection();
        public ValueList() { }
        public ValueList(int contextID) { }
        public ValueListItemsCollection ValueListItems { get { return items; } }
        public string Key { get; set; }
        public object Tag { get; set; }
        public ValueListDisplayStyle DisplayStyle { get; set; }
        /// <summary>
        /// SortStyle is only stored, and items stay in the order they were added. The library sorts
        /// a value list's items when SortStyle is Ascending or Descending.
        /// </summary>
        public ValueListSortStyle SortStyle { get; set; }
        public int MaxDropDownItems { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();
        public int SelectedIndex { get; set; }

        /// <summary>The display text for a data value (its text when no item has it).</summary>
        public string GetText(object dataValue)
        {
            var it = FindByValue(dataValue);
            return it != null ? it.DisplayText : (dataValue == null || dataValue is DBNull ? "" : Convert.ToString(dataValue));
        }
        public ValueListItem FindByValue(object dataValue)
        {
            if (dataValue == null || dataValue is DBNull) return null;
            foreach (ValueListItem it in items.List)
                if (it.DataValue != null && (Equals(it.DataValue, dataValue) || Convert.ToString(it.DataValue) == Convert.ToString(dataValue))) return it;
            return null;
        }
    }
}

namespace Infragistics.Shared
{
}
