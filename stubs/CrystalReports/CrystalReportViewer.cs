// Stand-in for the Crystal Reports viewer (see ReportDocument.cs): it draws no layout but shows what
// its report was given: the report's name, then a tab for each table of its data with the rows.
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
        object reportSource;

        public CrystalReportViewer()
        {
            Controls.Add(tables);
            Controls.Add(title);
        }

        public int ActiveViewIndex { get; set; }
        public string SelectionFormula { get; set; }
        public string ViewTimeSelectionFormula { get; set; }
        public bool ShowRefreshButton { get; set; } = true;
        public bool ShowPrintButton { get; set; } = true;
        public bool ShowExportButton { get; set; } = true;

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
                title.Text = report is ReportClass typed ? typed.ResourceName : report?.GetType().Name;
                if (report != null)
                    foreach (var parameter in report.ParameterValues)
                        title.Text += "   " + parameter.Key + " = " + parameter.Value;
                DataSet data = report?.DataSource as DataSet;
                if (report?.DataSource is DataTable table) data = table.DataSet;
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
