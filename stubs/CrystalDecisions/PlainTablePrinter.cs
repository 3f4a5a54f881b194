// Part of the Crystal Reports stand-in: prints the tables of a DataSet as plain text tables
// (title, column names, one line per row) through System.Drawing.Printing.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;

namespace CrystalDecisions.CrystalReports.Engine
{
    internal class PlainTablePrinter
    {
        private readonly string m_title;
        private readonly DataSet m_data;
        private List<string[]> m_lines;     // one entry per printed line; a null entry ends a page
        private int m_next;
        private int m_page;
        private int m_firstPage;
        private int m_lastPage;

        public PlainTablePrinter(string title, DataSet data)
        {
            m_title = title;
            m_data = data;
        }

        // startPage/endPage 0: every page.
        public void Print(string printerName, int copies, bool collated, int startPage, int endPage)
        {
            // Crystal Reports' PrintToPrinter prints the report with its designed layout. This
            // stub prints only the data tables as plain text lines, splitting each line's width
            // evenly among its cells, with none of the report's formatting.
            using (PrintDocument doc = new PrintDocument())
            {
                if (!string.IsNullOrEmpty(printerName))
                    doc.PrinterSettings.PrinterName = printerName;
                doc.PrinterSettings.Copies = (short)Math.Max(1, copies);
                doc.PrinterSettings.Collate = collated;
                doc.DocumentName = m_title ?? "Report";
                m_firstPage = startPage;
                m_lastPage = endPage;
                doc.BeginPrint += delegate { m_lines = BuildLines(); m_next = 0; m_page = 0; };
                doc.PrintPage += PrintPage;
                doc.Print();
            }
        }

        // Each line: a table title (one cell) or the cells of a header or data row.
        private List<string[]> BuildLines()
        {
            List<string[]> lines = new List<string[]>();
            lines.Add(new string[] { m_title });
            if (m_data == null)
                return lines;
            foreach (DataTable t in m_data.Tables)
            {
                lines.Add(new string[] { "" });
                lines.Add(new string[] { t.TableName });
                string[] header = new string[t.Columns.Count];
                for (int c = 0; c < t.Columns.Count; c++)
                    header[c] = t.Columns[c].ColumnName;
                lines.Add(header);
                foreach (DataRow r in t.Rows)
                {
                    string[] cells = new string[t.Columns.Count];
                    for (int c = 0; c < t.Columns.Count; c++)
                        cells[c] = Convert.ToString(r[c]);
                    lines.Add(cells);
                }
            }
            return lines;
        }

        private void PrintPage(object sender, PrintPageEventArgs e)
        {
            using (Font font = new Font(FontFamily.GenericSansSerif, 8f))
            {
                // Skips the pages before the first one asked for without drawing them.
                while (true)
                {
                    m_page++;
                    bool draw = m_firstPage <= 0 || (m_page >= m_firstPage && (m_lastPage <= 0 || m_page <= m_lastPage));
                    bool more = Layout(e, font, draw);
                    if (draw || !more)
                    {
                        e.HasMorePages = more && (m_lastPage <= 0 || m_page < m_lastPage);
                        return;
                    }
                }
            }
        }

        // Lays out (and draws when asked) one page of lines; true while lines remain.
        private bool Layout(PrintPageEventArgs e, Font font, bool draw)
        {
            Rectangle area = e.MarginBounds;
            float lineHeight = font.GetHeight(e.Graphics);
            float y = area.Top;
            using (StringFormat format = new StringFormat(StringFormatFlags.NoWrap) { Trimming = StringTrimming.EllipsisCharacter })
            {
                while (m_next < m_lines.Count && y + lineHeight <= area.Bottom)
                {
                    string[] cells = m_lines[m_next];
                    float width = cells.Length == 0 ? area.Width : (float)area.Width / cells.Length;
                    for (int c = 0; c < cells.Length && draw; c++)
                        e.Graphics.DrawString(cells[c], font, Brushes.Black, new RectangleF(area.Left + c * width, y, width, lineHeight), format);
                    y += lineHeight;
                    m_next++;
                }
            }
            return m_next < m_lines.Count;
        }
    }
}
