// Stand-in for Microsoft.VisualBasic.Compatibility (namespace Microsoft.VisualBasic.Compatibility.VB6),
// the VB6 upgrade support library, which cannot be had here. Only the members the code calls,
// doing the real conversions: VB6-style Format, ItemData of list items, twips to pixels, label arrays.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    /// <summary>A list item with text and a number, as VB6's List/ItemData pair.</summary>
    public class ListBoxItem
    {
        public ListBoxItem(string ItemString, int ItemData) { this.ItemString = ItemString; this.ItemData = ItemData; }
        public string ItemString { get; set; }
        public int ItemData { get; set; }
        public override string ToString() => ItemString;
    }

    /// <summary>A control array of labels (VB6 Label(Index)), filled by the designer with SetIndex.</summary>
    public class LabelArray : Component, ISupportInitialize
    {
        private readonly SortedDictionary<short, Label> _items = new SortedDictionary<short, Label>();

        public LabelArray() { }
        public LabelArray(IContainer Container) { Container?.Add(this); }

        public Label this[short Index] => _items[Index];
        public short Count() => (short)_items.Count;
        public short LBound() => _items.Count == 0 ? (short)0 : FirstKey();
        public short UBound() { short u = -1; foreach (var k in _items.Keys) u = k; return u; }
        private short FirstKey() { foreach (var k in _items.Keys) return k; return 0; }

        public void SetIndex(Label o, short Index) { _items[Index] = o; }

        public short GetIndex(Label o)
        {
            foreach (var kv in _items) if (kv.Value == o) return kv.Key;
            return -1;
        }

        public void BeginInit() { }
        /// <summary>
        /// EndInit does nothing in this stub, which also declares no events, whereas the library's
        /// control arrays attach their handlers to each member label when initialization ends.
        /// </summary>
        public void EndInit() { }
    }

    [StandardModule]
    public static class Support
    {
        private static readonly Dictionary<object, Dictionary<object, int>> ItemDataStore = new Dictionary<object, Dictionary<object, int>>();

        // ---- ItemData / List of ListBox and ComboBox ----

        private static object ItemAt(Control list, int index)
        {
            if (list is ListBox lb) return lb.Items[index];
            if (list is ComboBox cb) return cb.Items[index];
            throw new ArgumentException("ListBox or ComboBox expected", nameof(list));
        }

        /// <summary>The number kept with the item at Index: ListBoxItem.ItemData, or what SetItemData stored; 0 otherwise.</summary>
        public static int GetItemData(Control list, int index)
        {
            object item = ItemAt(list, index);
            if (item is ListBoxItem li) return li.ItemData;
            lock (ItemDataStore)
                return ItemDataStore.TryGetValue(list, out var d) && d.TryGetValue(item, out var v) ? v : 0;
        }

        public static void SetItemData(Control list, int index, int itemData)
        {
            object item = ItemAt(list, index);
            if (item is ListBoxItem li) { li.ItemData = itemData; return; }
            lock (ItemDataStore)
            {
                if (!ItemDataStore.TryGetValue(list, out var d)) ItemDataStore[list] = d = new Dictionary<object, int>();
                d[item] = itemData;
            }
        }

        /// <summary>The text the list shows for the item at Index.</summary>
        public static string GetItemString(Control list, int index)
        {
            if (list is ListBox lb) return lb.GetItemText(lb.Items[index]);
            if (list is ComboBox cb) return cb.GetItemText(cb.Items[index]);
            throw new ArgumentException("ListBox or ComboBox expected", nameof(list));
        }

        // ---- twips (1/1440 inch) to pixels at the screen's resolution ----

        private static float Dpi(bool x)
        {
            using (var g = Graphics.FromHwnd(IntPtr.Zero)) return x ? g.DpiX : g.DpiY;
        }

        public static double TwipsToPixelsX(double X) => X * Dpi(true) / 1440.0;
        public static double TwipsToPixelsY(double Y) => Y * Dpi(false) / 1440.0;

        // ---- VB6 Format ----

        /// <summary>
        /// Formats as VB6's Format did: date tokens are case-insensitive (d, w, ww, m, q, y, yy, yyyy, h, n, s,
        /// AM/PM, ...) and m/mm after an hour token mean minutes; numbers and numeric text use the numeric
        /// patterns; a date picker stands for its value.
        /// </summary>
        public static string Format(object Expression, string Style = "",
            FirstDayOfWeek DayOfWeek = FirstDayOfWeek.Sunday, FirstWeekOfYear WeekOfYear = FirstWeekOfYear.Jan1)
        {
            if (Expression is DateTimePicker dtp) Expression = dtp.Value;
            if (Expression == null || Expression is DBNull) return "";
            Style = Style ?? "";

            if (Expression is string s)
            {
                if (s.Length == 0) return "";
                if (Style.Length == 0) return s;
                if (double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, out double d))
                    return Strings.Format(d, Style);
                if (Information.IsDate(s)) Expression = Conversions.ToDate(s);
                else return Strings.Format(s, Style);
            }
            if (Expression is DateTime dt && Style.Length > 0 && !IsNamedFormat(Style))
                return FormatDate(dt, Style, DayOfWeek, WeekOfYear);
            return Strings.Format(Expression, Style);
        }

        private static bool IsNamedFormat(string style)
        {
            switch (style.Trim().ToLowerInvariant())
            {
                case "general date": case "long date": case "medium date": case "short date":
                case "long time": case "medium time": case "short time":
                    return true;
            }
            return false;
        }

        private static string FormatDate(DateTime dt, string style, FirstDayOfWeek dow, FirstWeekOfYear woy)
        {
            var ci = CultureInfo.CurrentCulture;
            var sb = new StringBuilder();
            bool ampm = style.IndexOf("am/pm", StringComparison.OrdinalIgnoreCase) >= 0
                        || style.IndexOf("a/p", StringComparison.OrdinalIgnoreCase) >= 0
                        || style.IndexOf("ampm", StringComparison.OrdinalIgnoreCase) >= 0;
            bool afterHour = false;
            int i = 0;
            while (i < style.Length)
            {
                char c = style[i];
                char lc = char.ToLowerInvariant(c);
                int run = 1;
                while (i + run < style.Length && char.ToLowerInvariant(style[i + run]) == lc) run++;

                if (c == '"')
                {
                    int end = style.IndexOf('"', i + 1);
                    if (end < 0) end = style.Length;
                    sb.Append(style, i + 1, end - i - 1);
                    i = Math.Min(end + 1, style.Length);
                    continue;
                }
                if (c == '\\' && i + 1 < style.Length) { sb.Append(style[i + 1]); i += 2; continue; }
                if (Match(style, i, "am/pm")) { sb.Append(dt.Hour < 12 ? Case(style, i, "AM") : Case(style, i, "PM")); i += 5; continue; }
                if (Match(style, i, "a/p")) { sb.Append(dt.Hour < 12 ? Case(style, i, "A") : Case(style, i, "P")); i += 3; continue; }
                if (Match(style, i, "ampm")) { sb.Append(dt.Hour < 12 ? ci.DateTimeFormat.AMDesignator : ci.DateTimeFormat.PMDesignator); i += 4; continue; }

                switch (lc)
                {
                    case 'd':
                        if (run >= 6) sb.Append(dt.ToString(ci.DateTimeFormat.LongDatePattern, ci));
                        else if (run == 5) sb.Append(dt.ToString(ci.DateTimeFormat.ShortDatePattern, ci));
                        else sb.Append(dt.ToString(run == 1 ? "%d" : new string('d', run), ci));
                        afterHour = false;
                        break;
                    case 'w':
                        if (run >= 2) { sb.Append(DateAndTime.DatePart(DateInterval.WeekOfYear, dt, dow, woy)); run = 2; }
                        else sb.Append(DateAndTime.DatePart(DateInterval.Weekday, dt, dow, woy));
                        afterHour = false;
                        break;
                    case 'm':
                        if (afterHour && run <= 2) sb.Append(dt.ToString(run == 1 ? "%m" : "mm", ci));
                        else sb.Append(dt.ToString(run == 1 ? "%M" : new string('M', Math.Min(run, 4)), ci));
                        afterHour = false;
                        break;
                    case 'n':
                        sb.Append(dt.ToString(run == 1 ? "%m" : "mm", ci)); run = Math.Min(run, 2);
                        afterHour = false;
                        break;
                    case 'q':
                        sb.Append((dt.Month - 1) / 3 + 1);
                        run = 1;
                        break;
                    case 'y':
                        if (run >= 4) { sb.Append(dt.ToString("yyyy", ci)); run = 4; }
                        else if (run >= 2) { sb.Append(dt.ToString("yy", ci)); run = 2; }
                        else sb.Append(dt.DayOfYear);
                        afterHour = false;
                        break;
                    case 'h':
                        run = Math.Min(run, 2);
                        sb.Append(dt.ToString(ampm ? (run == 1 ? "%h" : "hh") : (run == 1 ? "%H" : "HH"), ci));
                        afterHour = true;
                        break;
                    case 's':
                        run = Math.Min(run, 2);
                        sb.Append(dt.ToString(run == 1 ? "%s" : "ss", ci));
                        afterHour = false;
                        break;
                    case 't':
                        if (run >= 5) { sb.Append(dt.ToString(ci.DateTimeFormat.LongTimePattern, ci)); run = 5; }
                        else sb.Append(style, i, run);
                        afterHour = false;
                        break;
                    case 'c':
                        sb.Append(Conversions.ToString(dt));
                        run = 1;
                        break;
                    case '/':
                        sb.Append(ci.DateTimeFormat.DateSeparator);
                        run = 1;
                        break;
                    case ':':
                        sb.Append(ci.DateTimeFormat.TimeSeparator);
                        run = 1;
                        break;
                    default:
                        sb.Append(style, i, run);
                        break;
                }
                i += run;
            }
            return sb.ToString();
        }

        private static bool Match(string s, int i, string token) =>
            i + token.Length <= s.Length && string.Compare(s, i, token, 0, token.Length, StringComparison.OrdinalIgnoreCase) == 0;

        private static string Case(string style, int i, string upper) => char.IsLower(style[i]) ? upper.ToLowerInvariant() : upper;
    }
}
