// Stand-in for the Infragistics WinForms library: Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter.
// It writes the grid's shown columns and filtered-in rows as an Excel 2003 XML workbook (SpreadsheetML) to the given file,
// each cell with the back colour the grid shows it in as its fill.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security;
using System.Text;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
    public class UltraGridExcelExporter : Component
    {
        public UltraGridExcelExporter() { }
        public UltraGridExcelExporter(IContainer container) : this() { if (container != null) container.Add(this); }

        /// <summary>
        /// Writes SpreadsheetML text whatever the file's extension and returns nothing, unlike
        /// Infragistics, whose exporter builds a Workbook and saves it in a binary Excel format.
        /// </summary>
        public void Export(UltraGrid grid, string fileName)
        {
            // Only the first band's visible columns are exported here, while the Infragistics
            // exporter also exports child bands with their own columns and rows.
            var cols = grid.DisplayLayout.Bands[0].Columns.Cast<UltraGridColumn>().Where(c => !c.Hidden)
                .OrderBy(c => c.Header.VisiblePosition).ThenBy(c => c.Index).ToList();
            var sb = new StringBuilder();
            var fills = new StringBuilder();
            var styles = new HashSet<string>();
            sb.Append("<?xml version=\"1.0\"?>\r\n<?mso-application progid=\"Excel.Sheet\"?>\r\n");
            sb.Append("<Workbook xmlns=\"urn:schemas-microsoft-com:office:spreadsheet\" xmlns:ss=\"urn:schemas-microsoft-com:office:spreadsheet\">\r\n");
            int head = sb.Length;
            sb.Append("<Worksheet ss:Name=\"Sheet1\"><Table>\r\n<Row>");
            foreach (var c in cols) sb.Append("<Cell><Data ss:Type=\"String\">").Append(SecurityElement.Escape(c.Header.Caption)).Append("</Data></Cell>");
            sb.Append("</Row>\r\n");
            int shown = 0;
            foreach (UltraGridRow r in grid.Rows)
            {
                if (r.IsFilteredOut || r.Hidden) continue;
                bool alternate = shown++ % 2 == 1;
                sb.Append("<Row>");
                foreach (var c in cols)
                {
                    object v = r.Cells[c].Value;
                    bool num = v is int || v is long || v is short || v is decimal || v is double || v is float || v is byte;
                    string text = num && c.ValueList == null ? Convert.ToString(v, CultureInfo.InvariantCulture) : r.Cells[c].Text;
                    var back = grid.CellBackColor(r.Cells[c], alternate);
                    string style = back.A == 255 ? "c" + (back.ToArgb() & 0xFFFFFF).ToString("X6") : null;
                    if (style != null && styles.Add(style))
                        fills.Append("<Style ss:ID=\"").Append(style).Append("\"><Interior ss:Color=\"#").Append(style, 1, 6).Append("\" ss:Pattern=\"Solid\"/></Style>");
                    sb.Append(style == null ? "<Cell>" : "<Cell ss:StyleID=\"" + style + "\">").Append("<Data ss:Type=\"").Append(num && c.ValueList == null ? "Number" : "String").Append("\">")
                      .Append(SecurityElement.Escape(text ?? "")).Append("</Data></Cell>");
                }
                sb.Append("</Row>\r\n");
            }
            sb.Append("</Table></Worksheet>\r\n</Workbook>\r\n");
            if (fills.Length > 0) sb.Insert(head, "<Styles>" + fills + "</Styles>\r\n");
            File.WriteAllText(fileName, sb.ToString(), Encoding.UTF8);
        }
    }
}
