// Stands in for CrystalDecisions.CrystalReports.Engine.PrintOptions (Crystal Reports for .NET):
// the printer that ReportDocument.PrintToPrinter prints on (empty: the default printer).
namespace CrystalDecisions.CrystalReports.Engine
{
    public class PrintOptions
    {
        public string PrinterName { get; set; }
    }
}
