// Stands in for Microsoft.Reporting.WinForms.DisplayMode and ZoomMode (Report Viewer control).
namespace Microsoft.Reporting.WinForms
{
    public enum DisplayMode
    {
        Normal,
        PrintLayout
    }

    public enum ZoomMode
    {
        FullPage,
        PageWidth,
        Percent
    }
}
