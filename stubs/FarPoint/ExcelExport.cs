// Stands in for FarPoint Spread for Windows Forms: SaveExcel, handing the sheets' values to NPOI (.xlsx, else .xls).
using System;
using System.IO;
using FarPoint.Win.Spread.Model;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace FarPoint.Win.Spread
{
    internal static class ExcelExport
    {
        /// <summary>
        /// Only values are written here, and every date gets the one fixed date format. Fonts,
        /// colors, spans and cell formats are left out, whereas Spread's SaveExcel carries the
        /// sheets' formatting into the workbook.
        /// </summary>
        internal static bool Save(FpSpread spread, string fileName, IncludeHeaders headers)
        {
            IWorkbook wb = fileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase) ? (IWorkbook)new XSSFWorkbook() : new HSSFWorkbook();
            var dateStyle = wb.CreateCellStyle();
            dateStyle.DataFormat = wb.CreateDataFormat().GetFormat("dd/mm/yyyy");
            foreach (var s in spread.Sheets)
            {
                var ws = wb.CreateSheet(UniqueName(wb, s.SheetName));
                bool ch = (headers & IncludeHeaders.ColumnHeadersCustomOnly) != 0, rh = (headers & IncludeHeaders.RowHeadersCustomOnly) != 0;
                int rowOff = ch ? s.ColumnHeaderRowCount : 0, colOff = rh ? s.RowHeaderColumnCount : 0;
                int lastRow = LastUsedRow(s);
                for (int r = 0; r < rowOff; r++)
                {
                    var xr = ws.CreateRow(r);
                    for (int c = 0; c < s.ColumnCount; c++)
                    {
                        var v = s.GetValue(Area.ColumnHeader, r, c);
                        if (v != null) Put(xr.CreateCell(c + colOff), v, dateStyle);
                    }
                }
                for (int r = 0; r <= lastRow; r++)
                {
                    var xr = ws.CreateRow(r + rowOff);
                    for (int c = 0; c < colOff; c++)
                    {
                        var v = s.GetValue(Area.RowHeader, r, c);
                        if (v != null) Put(xr.CreateCell(c), v, dateStyle);
                    }
                    for (int c = 0; c < s.ColumnCount; c++)
                    {
                        var v = s.GetValue(Area.Data, r, c);
                        if (v != null) Put(xr.CreateCell(c + colOff), v, dateStyle);
                    }
                }
            }
            using (var f = new FileStream(fileName, FileMode.Create, FileAccess.Write)) wb.Write(f);
            return true;
        }

        static int LastUsedRow(SheetView s)
        {
            for (int r = s.RowCount - 1; r >= 0; r--)
                for (int c = 0; c < s.ColumnCount; c++) if (s.GetValue(Area.Data, r, c) != null) return r;
            return -1;
        }

        static string UniqueName(IWorkbook wb, string name)
        {
            name = string.IsNullOrEmpty(name) ? "Sheet" : name;
            foreach (var ch in new[] { '\\', '/', '?', '*', '[', ']', ':' }) name = name.Replace(ch, '_');
            if (name.Length > 31) name = name.Substring(0, 31);
            string n = name; int i = 1;
            while (wb.GetSheet(n) != null) n = name.Substring(0, Math.Min(name.Length, 28)) + "_" + i++;
            return n;
        }

        static void Put(ICell cell, object v, ICellStyle dateStyle)
        {
            if (v is bool) cell.SetCellValue((bool)v);
            else if (v is DateTime) { cell.SetCellValue((DateTime)v); cell.CellStyle = dateStyle; }
            else if (v is int || v is long || v is short || v is byte || v is double || v is float || v is decimal) cell.SetCellValue(Convert.ToDouble(v));
            else cell.SetCellValue(Convert.ToString(v));
        }
    }
}
