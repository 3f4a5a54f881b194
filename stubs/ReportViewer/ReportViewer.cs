// Stands in for Microsoft.Reporting.WinForms.ReportViewer (Report Viewer control, RDLC local reports).
// Not a report renderer: RefreshReport shows the report's name and parameters over the data sources
// handed to LocalReport, each as a plain table (list of sources on the left, chosen one in a grid).
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public class ReportViewer : UserControl
    {
        private readonly LocalReport m_localReport = new LocalReport();
        private readonly Label m_header = new Label();
        private readonly ListBox m_sources = new ListBox();
        private readonly DataGridView m_grid = new DataGridView();
        private DisplayMode m_displayMode = DisplayMode.Normal;

        public ReportViewer()
        {
            m_header.Dock = DockStyle.Top;
            m_header.AutoSize = false;
            m_header.Height = 36;
            m_grid.Dock = DockStyle.Fill;
            m_grid.ReadOnly = true;
            m_grid.AllowUserToAddRows = false;
            m_grid.AllowUserToDeleteRows = false;
            m_sources.Dock = DockStyle.Left;
            m_sources.Width = 160;
            m_sources.DisplayMember = "Name";
            m_sources.SelectedIndexChanged += delegate
            {
                ReportDataSource ds = m_sources.SelectedItem as ReportDataSource;
                m_grid.DataSource = ds == null ? null : ds.Value;
            };
            Controls.Add(m_grid);
            Controls.Add(m_sources);
            Controls.Add(m_header);
            ZoomMode = ZoomMode.FullPage;
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public LocalReport LocalReport
        {
            get { return m_localReport; }
        }

        public ZoomMode ZoomMode { get; set; }

        public DisplayMode DisplayMode
        {
            get { return m_displayMode; }
        }

        public void SetDisplayMode(DisplayMode mode)
        {
            m_displayMode = mode;
        }

        // Shows the report as it now stands in LocalReport.
        public void RefreshReport()
        {
            m_header.Text = m_localReport.ReportEmbeddedResource + "\r\n" +
                string.Join("   ", m_localReport.Parameters.Select(p => p.Name + ": " + string.Join(", ", p.Values.Cast<string>())));
            m_sources.Items.Clear();
            foreach (ReportDataSource ds in m_localReport.DataSources)
                if (ds.Value != null)
                    m_sources.Items.Add(ds);
            if (m_sources.Items.Count > 0)
                m_sources.SelectedIndex = 0;
            else
                m_grid.DataSource = null;
        }
    }
}
