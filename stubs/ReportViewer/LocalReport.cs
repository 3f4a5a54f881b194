// Stands in for Microsoft.Reporting.WinForms.LocalReport (Report Viewer control): the report's name,
// its data sources and parameter values, which the ReportViewer stand-in shows.
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace Microsoft.Reporting.WinForms
{
    public class LocalReport
    {
        private readonly ReportDataSourceCollection m_dataSources = new ReportDataSourceCollection();
        private readonly List<ReportParameter> m_parameters = new List<ReportParameter>();

        public string ReportEmbeddedResource { get; set; }

        public ReportDataSourceCollection DataSources
        {
            get { return m_dataSources; }
        }

        internal IList<ReportParameter> Parameters
        {
            get { return m_parameters; }
        }

        // A parameter given again replaces the value it had.
        public void SetParameters(IEnumerable<ReportParameter> parameters)
        {
            foreach (ReportParameter p in parameters)
            {
                m_parameters.RemoveAll(x => x.Name == p.Name);
                m_parameters.Add(p);
            }
        }
    }

    public sealed class ReportDataSourceCollection : Collection<ReportDataSource>
    {
    }
}
