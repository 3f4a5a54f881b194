// Runtime-only stand-in for WPF's PresentationFramework assembly, for Mono, which has no WPF. It is
// never compiled against: builds use WPF's reference assemblies. Mono loads a type's base classes
// when it reads a method signature that names the type, so calling any method of a class that also
// has an overload taking the toolkit's DataGrid (Microsoft.Windows.Controls.DataGrid, which derives
// from System.Windows.Controls.DataGrid) needs this base type to exist. It does nothing.
namespace System.Windows.Controls
{
    public class DataGrid
    {
    }
}
