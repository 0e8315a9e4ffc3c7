// Stand-in for the Crystal Reports .NET runtime (CrystalDecisions.Windows.Forms.CrystalReportViewer), which
// cannot be had here. No report is rendered: the viewer shows which report was asked for, its parameters,
// formulas, record selection and subreports, and below that the rows the record selection names.
// Only the members the code and the designers use.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        private readonly TextBox _text;
        private readonly DataGridView _rows;
        private object _reportSource;

        public CrystalReportViewer()
        {
            _text = new TextBox
            {
                Dock = DockStyle.Top, Height = 180, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both,
                WordWrap = false, BackColor = SystemColors.Window, Font = new Font(FontFamily.GenericMonospace, 9f)
            };
            _rows = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false };
            Controls.Add(_rows);
            Controls.Add(_text);
        }

        /// <summary>A ReportDocument, or the path of a report file.</summary>
        [DefaultValue(null)]
        public object ReportSource
        {
            get { return _reportSource; }
            set
            {
                _reportSource = value;
                RefreshReport();
            }
        }

        public int ActiveViewIndex { get; set; } = -1;
        public bool DisplayGroupTree { get; set; } = true;
        public bool ShowGroupTreeButton { get; set; } = true;
        public bool ShowRefreshButton { get; set; } = true;
        public bool EnableDrillDown { get; set; } = true;
        public string SelectionFormula { get; set; } = "";
        public string ViewTimeSelectionFormula { get; set; } = "";

        /// <summary>Shows the report source again, as it now stands.</summary>
        public void RefreshReport()
        {
            string text = "";
            ReportDocument doc = _reportSource as ReportDocument;
            if (_reportSource is string path)
            {
                doc = new ReportDocument();
                doc.Load(path);
            }
            _rows.DataSource = null;
            if (doc != null)
            {
                text = doc.Describe();
                try
                {
                    string sql = doc.SelectionSql();
                    if (sql != null)
                    {
                        text += "Query: " + sql + "\r\n";
                        var rows = doc.Rows;
                        _rows.DataSource = rows.Table;
                        text += "Rows: " + rows.Count + "\r\n";
                    }
                    else text += "Rows: not read (no record selection; the report file's own is not available)\r\n";
                }
                catch (System.Exception ex)
                {
                    text += "Rows: not read (" + ex.Message + ")\r\n";
                }
            }
            if (!string.IsNullOrEmpty(SelectionFormula)) text += "Viewer selection: " + SelectionFormula + "\r\n";
            _text.Text = text.Replace("\r\n", "\n").Replace("\n", "\r\n");
        }

        protected override void OnVisibleChanged(System.EventArgs e)
        {
            base.OnVisibleChanged(e);
            if (Visible) RefreshReport();
        }
    }
}
