// Stands in for Microsoft.Reporting.WinForms.ReportDataSource (Report Viewer control): a named
// data source (a DataTable or a list) of a local report.
namespace Microsoft.Reporting.WinForms
{
    public class ReportDataSource
    {
        public ReportDataSource()
        {
        }

        public string Name { get; set; }

        public object Value { get; set; }
    }
}
