// Stand-in for the Crystal Reports viewer (see ReportDocument.cs): it draws no layout but shows what
// its report was given: the title of its window (no window manager draws it here) and the report's
// parameters, then a tab for each table of its data with the rows. Its Print button prints those
// tables as text; Export saves the data as XML.
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        readonly Label title = new Label { Dock = DockStyle.Top, Height = 24, Font = new Font(FontFamily.GenericSansSerif, 10f, FontStyle.Bold) };
        readonly TabControl tables = new TabControl { Dock = DockStyle.Fill };
        readonly ToolStrip toolbar = new ToolStrip();
        readonly ToolStripButton print = new ToolStripButton("Print"), export = new ToolStripButton("Export");
        object reportSource;

        public CrystalReportViewer()
        {
            toolbar.Items.Add(print);
            toolbar.Items.Add(export);
            print.Click += (s, e) => Print();
            export.Click += (s, e) => Export();
            Controls.Add(tables);
            Controls.Add(title);
            Controls.Add(toolbar);
        }

        DataSet Data => (reportSource as ReportDocument)?.DataSource as DataSet ?? ((reportSource as ReportDocument)?.DataSource as DataTable)?.DataSet;

        void Export()
        {
            if (Data == null) return;
            using (var dialog = new SaveFileDialog { Filter = "XML (*.xml)|*.xml" })
                if (dialog.ShowDialog() == DialogResult.OK) Data.WriteXml(dialog.FileName);
        }

        void Print()
        {
            if (Data == null) return;
            var lines = new System.Collections.Generic.List<string> { title.Text, "" };
            foreach (DataTable dt in Data.Tables)
            {
                lines.Add(dt.TableName);
                foreach (DataRow row in dt.Rows)
                    foreach (DataColumn column in dt.Columns)
                        if (column.ColumnMapping != MappingType.Hidden) lines.Add("    " + column.ColumnName + ": " + row[column]);
            }
            var document = new System.Drawing.Printing.PrintDocument();
            int next = 0;
            document.PrintPage += (s, e) =>
            {
                float y = e.MarginBounds.Top;
                for (; next < lines.Count && y < e.MarginBounds.Bottom; next++, y += Font.GetHeight(e.Graphics))
                    e.Graphics.DrawString(lines[next], Font, Brushes.Black, e.MarginBounds.Left, y);
                e.HasMorePages = next < lines.Count;
            };
            using (var dialog = new PrintDialog { Document = document })
                if (dialog.ShowDialog() == DialogResult.OK) document.Print();
        }

        public int ActiveViewIndex { get; set; }
        /// <summary>
        /// This value is only stored. The Crystal Reports viewer filters the report's records by
        /// this formula, but this stub lists every row.
        /// </summary>
        public string SelectionFormula { get; set; }
        public string ViewTimeSelectionFormula { get; set; }
        /// <summary>
        /// This value is only stored. This stub has no refresh button, unlike the Crystal Reports
        /// viewer, whose toolbar shows or hides one by this flag.
        /// </summary>
        public bool ShowRefreshButton { get; set; } = true;
        public bool ShowPrintButton { get { return print.Available; } set { print.Available = value; } }
        public bool ShowExportButton { get { return export.Available; } set { export.Available = value; } }

        /// Zoom level: 1 is the whole page, 2 the page width, otherwise a percentage.
        public void Zoom(int ZoomLevel)
        {
        }

        public object ReportSource
        {
            get { return reportSource; }
            set
            {
                reportSource = value;
                tables.TabPages.Clear();
                var report = value as ReportDocument;
                title.Text = FindForm()?.Text;
                if (report != null)
                    foreach (var parameter in report.ParameterValues)
                        title.Text += "   " + parameter.Key + " = " + parameter.Value;
                DataSet data = Data;
                if (data == null) return;
                foreach (DataTable dt in data.Tables)
                {
                    var page = new TabPage(dt.TableName + " (" + dt.Rows.Count + ")");
                    page.Controls.Add(new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, DataSource = dt });
                    tables.TabPages.Add(page);
                }
            }
        }
    }
}
