// Runtime-only stand-in for WPF's WindowsFormsIntegration assembly (System.Windows.Forms.Integration.
// ElementHost), for Mono, which has no WPF. It is never compiled against by SPM: builds use WPF's
// reference assemblies. Windows that merely hold an ElementHost (the main window's unused ElementHost1)
// can then load; the host is a plain empty control and shows no WPF element.
namespace System.Windows.Forms.Integration
{
    public class ElementHost : Control
    {
        // The hosted WPF element, kept but not shown.
        public System.Windows.UIElement Child { get; set; }
    }
}
