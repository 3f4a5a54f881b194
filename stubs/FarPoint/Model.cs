// Stands in for FarPoint Spread for Windows Forms: cells, rows, columns, headers and ranges of a sheet.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

namespace FarPoint.Win.Spread
{
    public enum CellHorizontalAlignment { General, Left, Center, Right }
    public enum CellVerticalAlignment { General, Top, Center, Bottom }
    public enum OperationMode { Normal, ReadOnly, RowMode, SingleSelect, MultiSelect, ExtendedSelect }
    public enum SplitBoxPolicy { Always, AsNeeded, Never, Static }
    public enum ScrollBarPolicy { AsNeeded, Always, Never }
    public enum TextTipPolicy { Off, Fixed, Floating, FixedFocusOnly }
    public enum GridLines { None, Horizontal, Vertical, Both }
    public enum HeaderAutoText { Blank, Numbers, Letters }
    public enum HorizontalPosition { Left, Center, Right, Nearest }
    public enum BorderCollapse { Separate, Collapse }
    public enum SelectionStyles { None, SelectionColors, SelectionRenderer, Both }
    public enum TabStripButtonPolicy { Never, AsNeeded, Always }
    public enum GridLineType { None, Flat, Raised, Lowered }

    /// <summary>What one cell holds (data, column header or row header cell).</summary>
    internal class CellData
    {
        public object Value, Tag;
        public CellType.CellType CellType;
        public bool? Locked;
        public int ColSpan = 1, RowSpan = 1;
        public Color BackColor = Color.Empty, ForeColor = Color.Empty;
        public CellHorizontalAlignment? HAlign;
        public CellVerticalAlignment? VAlign;
        public string Note;
        public Font Font;
        public CellData Clone() { return (CellData)MemberwiseClone(); }
    }

    /// <summary>A row or a column: its size, style and, for the sheet's rows/columns, its header cells.</summary>
    internal class Axis
    {
        public List<CellData> Cells = new List<CellData>();
        public List<CellData> Hdr = new List<CellData>();
        public bool Visible = true, Resizable = true, AllowAutoSort;
        public float Size = -1;
        public Color BackColor = Color.Empty, ForeColor = Color.Empty;
        public bool? Locked;
        public object Border;
        public CellType.CellType CellType;
        public CellHorizontalAlignment? HAlign;
        public CellVerticalAlignment? VAlign;
        public string DataField;
        public bool DataFieldSet; // set by the program, not by the columns generated from a data source
        public Font Font;
        public bool Expandable = true, Expanded;
        public Axis CopyStyle()
        {
            var a = (Axis)MemberwiseClone();
            a.Cells = new List<CellData>(); a.Hdr = new List<CellData>();
            foreach (var c in Cells) a.Cells.Add(c == null ? null : c.Clone());
            foreach (var c in Hdr) a.Hdr.Add(c == null ? null : c.Clone());
            return a;
        }
    }

    /// <summary>Areas of a sheet: the data cells, the column header and the row header.</summary>
    internal enum Area { Data, ColumnHeader, RowHeader }

    public class Cell
    {
        internal readonly SheetView sheet; internal readonly Area area; internal readonly int row, col;
        internal Cell(SheetView s, Area a, int r, int c) { sheet = s; area = a; row = r; col = c; }
        CellData D { get { return sheet.Data(area, row, col, true); } }
        CellData R { get { return sheet.Data(area, row, col, false); } }

        public object Value
        {
            get { object v; return area == Area.Data && sheet.Owner != null && sheet.Owner.EditorValue(sheet, row, col, out v) ? v : sheet.GetValue(area, row, col); }
            set { sheet.SetValue(area, row, col, value); }
        }
        public string Text
        {
            get { return sheet.FormatValue(sheet.GetCellType(area, row, col), Value); }
            set { Value = sheet.ParseText(sheet.GetCellType(area, row, col), value); }
        }
        public object Tag { get { var d = R; return d == null ? null : d.Tag; } set { D.Tag = value; } }
        public CellType.CellType CellType { get { return sheet.GetCellType(area, row, col); } set { D.CellType = value; sheet.Repaint(); } }
        public bool Locked { get { return sheet.IsLocked(area, row, col); } set { D.Locked = value; } }
        public int ColumnSpan { get { var d = R; return d == null ? 1 : d.ColSpan; } set { D.ColSpan = Math.Max(1, value); sheet.AnySpan |= value > 1; sheet.Repaint(); } }
        public int RowSpan { get { var d = R; return d == null ? 1 : d.RowSpan; } set { D.RowSpan = Math.Max(1, value); sheet.AnySpan |= value > 1; sheet.Repaint(); } }
        public Color BackColor { get { return sheet.GetBackColor(area, row, col); } set { D.BackColor = value; sheet.Repaint(); } }
        public Color ForeColor { get { return sheet.GetForeColor(area, row, col); } set { D.ForeColor = value; sheet.Repaint(); } }
        public CellHorizontalAlignment HorizontalAlignment { get { return sheet.GetHAlign(area, row, col); } set { D.HAlign = value; sheet.Repaint(); } }
        public CellVerticalAlignment VerticalAlignment { get { var d = R; return d != null && d.VAlign.HasValue ? d.VAlign.Value : CellVerticalAlignment.Center; } set { D.VAlign = value; } }
        public string Note { get { var d = R; return d == null ? null : d.Note; } set { D.Note = value; } }
        public Font Font { get { var d = R; return d != null && d.Font != null ? d.Font : sheet.DefaultFont; } set { D.Font = value; sheet.Repaint(); } }
        public Column Column { get { return new Column(sheet, area, col, col); } }
        public int Row { get { return row; } }
        public void ResetValue() { Value = null; }
        public void ResetText() { Value = null; }
        public void Invalidate() { sheet.Repaint(); }
    }

    /// <summary>One column or a run of columns (first..last); setting a property sets it on each.</summary>
    public class Column
    {
        internal readonly SheetView sheet; internal readonly Area area; internal readonly int first, last;
        internal Column(SheetView s, Area a, int f, int l) { sheet = s; area = a; first = f; last = l; }
        IEnumerable<Axis> All() { for (int i = first; i <= last; i++) yield return sheet.ColAxis(area, i); }
        Axis A { get { return sheet.ColAxis(area, first); } }
        void Set(Action<Axis> f) { foreach (var a in All()) f(a); sheet.Repaint(); }

        public int Index { get { return first; } }
        public bool Visible { get { return A.Visible; } set { Set(a => a.Visible = value); } }
        public float Width
        {
            get { var s = A.Size; return s < 0 ? sheet.DefaultColumnWidth(area) : s; }
            set { Set(a => a.Size = value); }
        }
        public CellType.CellType CellType { get { return A.CellType; } set { Set(a => a.CellType = value); } }
        public string Label
        {
            get { return Convert.ToString(sheet.GetValue(Area.ColumnHeader, sheet.ColumnHeaderRowCount - 1, first)); }
            set { for (int i = first; i <= last; i++) sheet.SetValue(Area.ColumnHeader, sheet.ColumnHeaderRowCount - 1, i, value); }
        }
        public bool Locked { get { return A.Locked ?? false; } set { Set(a => a.Locked = value); } }
        public CellHorizontalAlignment HorizontalAlignment { get { return A.HAlign ?? CellHorizontalAlignment.General; } set { Set(a => a.HAlign = value); } }
        public CellVerticalAlignment VerticalAlignment { get { return A.VAlign ?? CellVerticalAlignment.General; } set { Set(a => a.VAlign = value); } }
        public bool AllowAutoSort { get { return A.AllowAutoSort; } set { Set(a => a.AllowAutoSort = value); } }
        public string DataField { get { return A.DataField; } set { Set(a => { a.DataField = value; a.DataFieldSet = true; }); sheet.Rebind(); } }
        public bool Resizable { get { return A.Resizable; } set { Set(a => a.Resizable = value); } }
        public Color BackColor { get { return A.BackColor; } set { Set(a => a.BackColor = value); } }
        public Color ForeColor { get { return A.ForeColor; } set { Set(a => a.ForeColor = value); } }
        public Font Font { get { return A.Font; } set { Set(a => a.Font = value); } }
    }

    /// <summary>One row or a run of rows (first..last); setting a property sets it on each.</summary>
    public class Row
    {
        internal readonly SheetView sheet; internal readonly Area area; internal readonly int first, last;
        internal Row(SheetView s, Area a, int f, int l) { sheet = s; area = a; first = f; last = l; }
        IEnumerable<Axis> All() { for (int i = first; i <= last; i++) yield return sheet.RowAxis(area, i); }
        Axis A { get { return sheet.RowAxis(area, first); } }
        void Set(Action<Axis> f) { foreach (var a in All()) f(a); sheet.Repaint(); }

        public int Index { get { return first; } }
        public bool Visible { get { return A.Visible; } set { Set(a => a.Visible = value); } }
        public float Height { get { var s = A.Size; return s < 0 ? sheet.DefaultRowHeight(area) : s; } set { Set(a => a.Size = value); } }
        public object Border { get { return A.Border; } set { Set(a => a.Border = value); } }
        public Color BackColor { get { return A.BackColor; } set { Set(a => a.BackColor = value); } }
        public Color ForeColor { get { return A.ForeColor; } set { Set(a => a.ForeColor = value); } }
        public bool Locked { get { return A.Locked ?? false; } set { Set(a => a.Locked = value); } }
        public bool Resizable { get { return A.Resizable; } set { Set(a => a.Resizable = value); } }
        public CellType.CellType CellType { get { return A.CellType; } set { Set(a => a.CellType = value); } }
        public Font Font { get { return A.Font; } set { Set(a => a.Font = value); } }
        public string Label
        {
            get { return Convert.ToString(sheet.GetValue(Area.RowHeader, first, sheet.RowHeaderColumnCount - 1)); }
            set { for (int i = first; i <= last; i++) sheet.SetValue(Area.RowHeader, i, sheet.RowHeaderColumnCount - 1, value); }
        }
        public void Remove() { if (area == Area.Data) sheet.RemoveRows(first, last - first + 1); }
    }

    public class Cells
    {
        readonly SheetView sheet; readonly Area area;
        internal Cells(SheetView s, Area a) { sheet = s; area = a; }
        public Cell this[int row, int column] { get { return new Cell(sheet, area, row, column); } }
        public Cell Get(int row, int column) { return this[row, column]; }
    }

    public class Columns
    {
        readonly SheetView sheet; readonly Area area;
        internal Columns(SheetView s, Area a) { sheet = s; area = a; }
        public Column this[int index] { get { return new Column(sheet, area, index, index); } }
        public Column this[int first, int last] { get { return new Column(sheet, area, first, last); } }
        public Column Get(int index) { return this[index]; }
        public int Count
        {
            get { return area == Area.RowHeader ? sheet.RowHeaderColumnCount : sheet.ColumnCount; }
            set { if (area == Area.RowHeader) sheet.RowHeaderColumnCount = value; else sheet.ColumnCount = value; }
        }
        public Column Default { get { return new Column(sheet, area, -1, -1); } }
        public void Add(int index, int count) { if (area == Area.RowHeader) sheet.RowHeaderColumnCount += count; else sheet.AddColumns(index, count); }
        public void Remove(int index, int count) { if (area == Area.RowHeader) sheet.RowHeaderColumnCount -= count; else sheet.RemoveColumns(index, count); }
    }

    public class Rows
    {
        readonly SheetView sheet; readonly Area area;
        internal Rows(SheetView s, Area a) { sheet = s; area = a; }
        public Row this[int index] { get { return new Row(sheet, area, index, index); } }
        public Row this[int first, int last] { get { return new Row(sheet, area, first, last); } }
        public Row Get(int index) { return this[index]; }
        public int Count
        {
            get { return area == Area.ColumnHeader ? sheet.ColumnHeaderRowCount : sheet.RowCount; }
            set { if (area == Area.ColumnHeader) sheet.ColumnHeaderRowCount = value; else sheet.RowCount = value; }
        }
        public Row Default { get { return new Row(sheet, area, -1, -1); } }
        public void Add(int index, int count) { if (area == Area.ColumnHeader) sheet.ColumnHeaderRowCount += count; else sheet.AddRows(index, count); }
        public void Remove(int index, int count) { if (area == Area.ColumnHeader) sheet.ColumnHeaderRowCount -= count; else sheet.RemoveRows(index, count); }
    }

    /// <summary>Default look of a header.</summary>
    public class StyleInfo
    {
        readonly SheetView sheet;
        internal StyleInfo(SheetView s) { sheet = s; }
        Font font;
        public Font Font { get { return font ?? sheet.DefaultFont; } set { font = value; } }
        public CellType.CellType CellType { get; set; }
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
    }

    public class ColumnHeader
    {
        readonly SheetView sheet;
        internal ColumnHeader(SheetView s) { sheet = s; DefaultStyle = new StyleInfo(s); }
        public Cells Cells { get { return new Cells(sheet, Area.ColumnHeader); } }
        public Columns Columns { get { return new Columns(sheet, Area.ColumnHeader); } }
        public Rows Rows { get { return new Rows(sheet, Area.ColumnHeader); } }
        public int RowCount { get { return sheet.ColumnHeaderRowCount; } set { sheet.ColumnHeaderRowCount = value; } }
        public StyleInfo DefaultStyle { get; private set; }
        public bool Visible { get { return sheet.ColumnHeaderVisible; } set { sheet.ColumnHeaderVisible = value; } }
    }

    public class RowHeader
    {
        readonly SheetView sheet;
        internal RowHeader(SheetView s) { sheet = s; DefaultStyle = new StyleInfo(s); }
        public Cells Cells { get { return new Cells(sheet, Area.RowHeader); } }
        public Columns Columns { get { return new Columns(sheet, Area.RowHeader); } }
        public Rows Rows { get { return new Rows(sheet, Area.RowHeader); } }
        public int ColumnCount { get { return sheet.RowHeaderColumnCount; } set { sheet.RowHeaderColumnCount = value; } }
        public StyleInfo DefaultStyle { get; private set; }
        public bool Visible { get { return sheet.RowHeaderVisible; } set { sheet.RowHeaderVisible = value; } }
    }
}

namespace FarPoint.Win.Spread.Model
{
    public enum ReferenceStyle { Default, A1, R1C1 }
    public enum SelectionPolicy { Single, Range, MultiRange }
    public enum SelectionUnit { Cell, Row, Column }
    [Flags] public enum IncludeHeaders { None = 0, ColumnHeadersCustomOnly = 1, RowHeadersCustomOnly = 2, BothCustomOnly = 3 }

    /// <summary>A block of cells; -1 for Row/Column means whole columns/rows.</summary>
    public class CellRange
    {
        public CellRange(int row, int column, int rowCount, int columnCount) { Row = row; Column = column; RowCount = rowCount; ColumnCount = columnCount; }
        public int Row { get; private set; }
        public int Column { get; private set; }
        public int RowCount { get; private set; }
        public int ColumnCount { get; private set; }
        internal bool Contains(int r, int c)
        {
            bool rowIn = Row == -1 || r == -1 && RowCount == -1 || r >= Row && r < Row + RowCount;
            bool colIn = Column == -1 || c == -1 && ColumnCount == -1 || c >= Column && c < Column + ColumnCount;
            return rowIn && colIn;
        }
        public override string ToString() { return string.Format("{0},{1},{2},{3}", Row, Column, RowCount, ColumnCount); }
    }

    /// <summary>The selection of a sheet: a list of ranges.</summary>
    public class DefaultSheetSelectionModel
    {
        internal readonly List<CellRange> Ranges = new List<CellRange>();
        internal event EventHandler Changed;
        public SelectionPolicy SelectionPolicy { get; set; } = SelectionPolicy.MultiRange;
        public SelectionUnit SelectionUnit { get; set; } = SelectionUnit.Cell;
        public void AddSelection(int row, int column, int rowCount, int columnCount)
        {
            if (SelectionPolicy != SelectionPolicy.MultiRange) Ranges.Clear();
            if (SelectionUnit == SelectionUnit.Row) { column = -1; columnCount = -1; }
            Ranges.Add(new CellRange(row, column, rowCount, columnCount));
            Changed?.Invoke(this, EventArgs.Empty);
        }
        public void ClearSelection() { Ranges.Clear(); Changed?.Invoke(this, EventArgs.Empty); }
    }

    public class SheetModels
    {
        readonly SheetView sheet;
        internal SheetModels(SheetView s) { sheet = s; }
        public DefaultSheetSelectionModel Selection { get { return sheet.selection; } set { sheet.SetSelectionModel(value); } }
    }
}
