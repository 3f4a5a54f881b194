// Stands in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports for .NET).
// Shows the data of the ReportDocument set as ReportSource as plain tables: the list of tables on
// the left (the group tree, shown while DisplayGroupTree is True) and the chosen table in a grid.
using System.Data;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        private readonly ListBox m_groupTree = new ListBox();
        private readonly DataGridView m_grid = new DataGridView();
        private object m_reportSource;

        public CrystalReportViewer()
        {
            m_grid.Dock = DockStyle.Fill;
            m_grid.ReadOnly = true;
            m_grid.AllowUserToAddRows = false;
            m_grid.AllowUserToDeleteRows = false;
            m_groupTree.Dock = DockStyle.Left;
            m_groupTree.Width = 160;
            m_groupTree.SelectedIndexChanged += delegate { ShowTable(m_groupTree.SelectedItem as DataTable); };
            Controls.Add(m_grid);
            Controls.Add(m_groupTree);
        }

        public bool DisplayGroupTree
        {
            get { return m_groupTree.Visible; }
            set { m_groupTree.Visible = value; }
        }

        public object ReportSource
        {
            get { return m_reportSource; }
            set
            {
                m_reportSource = value;
                m_groupTree.Items.Clear();
                ReportDocument doc = value as ReportDocument;
                if (doc != null && doc.Data != null)
                {
                    m_groupTree.DisplayMember = "TableName";
                    foreach (DataTable t in doc.Data.Tables)
                        m_groupTree.Items.Add(t);
                }
                if (m_groupTree.Items.Count > 0)
                    m_groupTree.SelectedIndex = 0;
                else
                    ShowTable(null);
            }
        }

        private void ShowTable(DataTable table)
        {
            m_grid.DataSource = table;
        }
    }
}
