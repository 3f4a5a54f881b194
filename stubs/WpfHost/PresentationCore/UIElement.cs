// Runtime-only stand-in for WPF's PresentationCore assembly, for Mono, which has no WPF. It is never
// compiled against by SPM: builds use WPF's reference assemblies. ElementHost.Child (see
// WindowsFormsIntegration/ElementHost.cs) names UIElement in its signature, so Mono needs the type to
// exist to call it, even with Nothing. It does nothing.
namespace System.Windows
{
    public class UIElement
    {
    }
}
