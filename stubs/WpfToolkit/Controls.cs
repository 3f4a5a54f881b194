// Stands in for the WPF Toolkit (WPFToolkit.dll, namespace Microsoft.Windows.Controls and the xaml
// namespace http://schemas.microsoft.com/wpf/2008/toolkit). The toolkit's DataGrid and DatePicker
// became part of WPF itself (System.Windows.Controls); these types derive from WPF's own controls and
// add only what SPM's code calls with the toolkit's types, so that the WPF parts compile. WPF does
// not run here.
using System.Windows;
using System.Windows.Markup;

[assembly: XmlnsDefinition("http://schemas.microsoft.com/wpf/2008/toolkit", "Microsoft.Windows.Controls")]

namespace Microsoft.Windows.Controls
{
    public class DataGrid : System.Windows.Controls.DataGrid
    {
        public new DataGridSelectionUnit SelectionUnit
        {
            get { return (DataGridSelectionUnit)base.SelectionUnit; }
            set { base.SelectionUnit = (System.Windows.Controls.DataGridSelectionUnit)value; }
        }
    }

    // Same values as WPF's System.Windows.Controls.DataGridSelectionUnit.
    public enum DataGridSelectionUnit
    {
        Cell,
        FullRow,
        CellOrRowHeader
    }

    public abstract class DataGridColumn : System.Windows.Controls.DataGridColumn
    {
    }

    public class DataGridCheckBoxColumn : System.Windows.Controls.DataGridCheckBoxColumn
    {
        // The toolkit's form, taking the toolkit's cell: WPF's own check box editor.
        protected virtual FrameworkElement GenerateEditingElement(DataGridCell cell, object dataItem)
        {
            return base.GenerateEditingElement(cell, dataItem);
        }
    }

    public class DataGridCell : System.Windows.Controls.DataGridCell
    {
    }

    public class DataGridRow : System.Windows.Controls.DataGridRow
    {
    }

    public class DatePicker : System.Windows.Controls.DatePicker
    {
    }
}
