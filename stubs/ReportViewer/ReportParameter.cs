// Stands in for Microsoft.Reporting.WinForms.ReportParameter (Report Viewer control): a named
// parameter value of a local report.
using System.Collections.Specialized;

namespace Microsoft.Reporting.WinForms
{
    public class ReportParameter
    {
        private readonly StringCollection m_values = new StringCollection();

        public ReportParameter(string name, string value)
        {
            Name = name;
            m_values.Add(value);
        }

        public string Name { get; set; }

        public StringCollection Values
        {
            get { return m_values; }
        }
    }
}
