// Stands in for SmartXLS.WorkBook (SmartXLS spreadsheet component), with only the members that
// 004_WelreRex's CExcelWithSmartXLS calls. The cells live in an NPOI workbook; write saves an Excel
// 97-2003 (.xls) file, read opens .xls or .xlsx.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace SmartXLS
{
    public class WorkBook
    {
        private IWorkbook m_book;
        private ISheet m_sheet;
        private readonly Dictionary<string, ICellStyle> m_styles = new Dictionary<string, ICellStyle>();

        public WorkBook()
        {
            m_book = new HSSFWorkbook();
            m_sheet = m_book.CreateSheet("Sheet1");
        }

        // A new style holding no settings; setRangeStyle applies the ones that are set.
        public RangeStyle getRangeStyle()
        {
            return new RangeStyle();
        }

        public void setText(int row, int col, string text)
        {
            GetCell(row, col).SetCellValue(text);
        }

        public void setNumber(int row, int col, double number)
        {
            GetCell(row, col).SetCellValue(number);
        }

        // width in 1/256 of a character, as Excel counts it (at most 255 characters).
        public void setColWidth(int col, int width)
        {
            m_sheet.SetColumnWidth(col, Math.Max(0, Math.Min(width, 255 * 256)));
        }

        public void setRangeStyle(RangeStyle style, int row1, int col1, int row2, int col2)
        {
            ICellStyle cellStyle = GetCellStyle(style);
            for (int r = row1; r <= row2; r++)
                for (int c = col1; c <= col2; c++)
                    GetCell(r, c).CellStyle = cellStyle;
        }

        public void write(string fileName)
        {
            using (FileStream fs = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                m_book.Write(fs);
        }

        public void read(string fileName)
        {
            using (FileStream fs = new FileStream(fileName, FileMode.Open, FileAccess.Read))
                m_book = WorkbookFactory.Create(fs);
            m_sheet = m_book.GetSheetAt(0);
            m_styles.Clear();
        }

        // The first sheet from its row 0 and column 0 to its last used cell, every row as data:
        // text as String, numbers as Double, date cells as DateTime, booleans as Boolean, blanks as DBNull.
        public DataTable ExportDataTable()
        {
            DataTable table = new DataTable(m_sheet.SheetName);
            int lastRow = m_sheet.PhysicalNumberOfRows == 0 ? -1 : m_sheet.LastRowNum;
            int colCount = 0;
            for (int r = 0; r <= lastRow; r++)
            {
                IRow row = m_sheet.GetRow(r);
                if (row != null && row.LastCellNum > colCount)
                    colCount = row.LastCellNum;
            }
            for (int c = 0; c < colCount; c++)
                table.Columns.Add("Column" + (c + 1), typeof(object));
            for (int r = 0; r <= lastRow; r++)
            {
                IRow row = m_sheet.GetRow(r);
                object[] values = new object[colCount];
                for (int c = 0; c < colCount; c++)
                    values[c] = CellValue(row == null ? null : row.GetCell(c));
                table.Rows.Add(values);
            }
            return table;
        }

        private static object CellValue(ICell cell)
        {
            if (cell == null)
                return DBNull.Value;
            CellType type = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
            switch (type)
            {
                case CellType.String:
                    return cell.StringCellValue;
                case CellType.Numeric:
                    if (DateUtil.IsCellDateFormatted(cell))
                        return DateTime.FromOADate(cell.NumericCellValue);
                    return cell.NumericCellValue;
                case CellType.Boolean:
                    return cell.BooleanCellValue;
                default:
                    return DBNull.Value;
            }
        }

        private ICell GetCell(int row, int col)
        {
            IRow r = m_sheet.GetRow(row) ?? m_sheet.CreateRow(row);
            return r.GetCell(col) ?? r.CreateCell(col);
        }

        // One workbook style per distinct setting, since a file holds a limited number of them.
        private ICellStyle GetCellStyle(RangeStyle style)
        {
            string key = style.FontBold + "|" + style.HorizontalAlignment + "|" + style.CustomFormat;
            ICellStyle cellStyle;
            if (m_styles.TryGetValue(key, out cellStyle))
                return cellStyle;
            cellStyle = m_book.CreateCellStyle();
            if (style.FontBold)
            {
                IFont font = m_book.CreateFont();
                font.IsBold = true;
                cellStyle.SetFont(font);
            }
            cellStyle.Alignment = (HorizontalAlignment)style.HorizontalAlignment;
            if (!string.IsNullOrEmpty(style.CustomFormat))
                cellStyle.DataFormat = m_book.CreateDataFormat().GetFormat(style.CustomFormat);
            m_styles[key] = cellStyle;
            return cellStyle;
        }
    }
}
