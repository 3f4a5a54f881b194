// Stands in for SmartXLS.RangeStyle (SmartXLS spreadsheet component): the cell settings that
// WorkBook.setRangeStyle applies, with only the members that 004_WelreRex calls.
namespace SmartXLS
{
    public class RangeStyle
    {
        public bool FontBold { get; set; }

        // Excel's horizontal alignment codes: 0 general, 1 left, 2 center, 3 right.
        public int HorizontalAlignment { get; set; }

        // An Excel number format, e.g. a short date pattern.
        public string CustomFormat { get; set; }
    }
}
