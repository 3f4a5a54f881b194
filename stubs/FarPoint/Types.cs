// Stands in for FarPoint Spread for Windows Forms: small types (pictures, borders, skins, appearances, event arguments).
using System;
using System.Collections;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win
{
    /// <summary>
    /// Imitates small FarPoint Spread types: alignment and grid enums, appearance holders, and
    /// event-argument classes with matching handler delegates. Picture and LineBorder paint
    /// themselves into a given rectangle. A Picture is centred vertically and placed one pixel in
    /// from the chosen edge, or centred horizontally. A LineBorder fills a strip of Thickness
    /// pixels along each side it has turned on. SheetSkin copies its stored colours and grid lines
    /// onto a SheetView, using the sheet background when the cell background is empty.
    /// SheetViewCollection sets each inserted or replaced sheet's Owner and calls the owning
    /// FpSpread's SheetsChanged after every insert, replace, remove or clear.
    /// </summary>
    public enum HorizontalAlignment { Left, Center, Right }

    /// <summary>An image drawn in a cell, aligned horizontally.</summary>
    public class Picture
    {
        public Picture(Image image) { Image = image; }
        public Image Image { get; set; }
        public HorizontalAlignment AlignHorz { get; set; }
        internal void Draw(Graphics g, Rectangle r)
        {
            if (Image == null) return;
            int x = AlignHorz == HorizontalAlignment.Left ? r.X + 1 : AlignHorz == HorizontalAlignment.Right ? r.Right - Image.Width - 1 : r.X + (r.Width - Image.Width) / 2;
            g.DrawImage(Image, new Rectangle(x, r.Y + (r.Height - Image.Height) / 2, Image.Width, Image.Height));
        }
    }

    /// <summary>A line on some sides of a row or cell.</summary>
    public class LineBorder
    {
        public LineBorder(Color color, int thickness, bool left, bool top, bool right, bool bottom)
        {
            Color = color; Thickness = thickness; Left = left; Top = top; Right = right; Bottom = bottom;
        }
        public Color Color { get; private set; }
        public int Thickness { get; private set; }
        public bool Left { get; private set; }
        public bool Top { get; private set; }
        public bool Right { get; private set; }
        public bool Bottom { get; private set; }
        internal void Draw(Graphics g, Rectangle r)
        {
            using (var b = new SolidBrush(Color))
            {
                if (Top) g.FillRectangle(b, r.X, r.Y, r.Width, Thickness);
                if (Bottom) g.FillRectangle(b, r.X, r.Bottom - Thickness, r.Width, Thickness);
                if (Left) g.FillRectangle(b, r.X, r.Y, Thickness, r.Height);
                if (Right) g.FillRectangle(b, r.Right - Thickness, r.Y, Thickness, r.Height);
            }
        }
    }

    /// <summary>Editing controls handed to ButtonClicked for button, check box and slider cells.</summary>
    public class FpButton : Button { }
    public class FpCheckBox : CheckBox { }
    public class FpSlider : TrackBar { }
}

namespace FarPoint.Win.Spread
{
    /// <summary>Colours and font a cell is painted with.</summary>
    public class Appearance
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public Color SelectionBackColor { get; set; }
        public Color SelectionForeColor { get; set; }
        internal CellHorizontalAlignment HAlign;
    }

    public class TipAppearance
    {
        public Color BackColor { get; set; } = SystemColors.Info;
        public Color ForeColor { get; set; } = SystemColors.InfoText;
        public Font Font { get; set; }
    }

    public class GridLine
    {
        public GridLine(GridLineType type) { Type = type; }
        public GridLineType Type { get; private set; }
    }

    public class TabStrip
    {
        public TabStripButtonPolicy ButtonPolicy { get; set; } = TabStripButtonPolicy.AsNeeded;
    }

    /// <summary>A set of sheet colours applied at once.</summary>
    public class SheetSkin
    {
        readonly Color back, cellBack, cellFore, grid, headBack, headFore, selBack, selFore, even, odd;
        readonly GridLines lines;
        public SheetSkin(string name, Color backColor, Color cellBackColor, Color cellForeColor, Color gridLineColor, GridLines gridLines,
            Color headerBackColor, Color headerForeColor, Color selectionBackColor, Color selectionForeColor, Color evenRowBackColor, Color oddRowBackColor,
            bool showColumnHeader, bool showRowHeader, bool flatColumnHeader, bool flatRowHeader, bool flatCorner)
        {
            Name = name; back = backColor; cellBack = cellBackColor; cellFore = cellForeColor; grid = gridLineColor; lines = gridLines;
            headBack = headerBackColor; headFore = headerForeColor; selBack = selectionBackColor; selFore = selectionForeColor; even = evenRowBackColor; odd = oddRowBackColor;
        }
        public string Name { get; private set; }
        internal void Apply(SheetView s)
        {
            s.BackColor = cellBack.IsEmpty ? back : cellBack; s.ForeColor = cellFore; s.GridLineColor = grid; s.GridLines = lines;
            s.HeaderBackColor = headBack; s.HeaderForeColor = headFore; s.SelectionBackColor = selBack; s.SelectionForeColor = selFore;
            s.EvenRowBackColor = even; s.OddRowBackColor = odd;
        }
    }

    /// <summary>The sheets of a spread.</summary>
    public class SheetViewCollection : Collection<SheetView>
    {
        readonly FpSpread owner;
        internal SheetViewCollection(FpSpread o) { owner = o; }
        /// <summary>Adds the sheet and returns its index.</summary>
        public new int Add(SheetView sheet) { base.Add(sheet); return Count - 1; }
        public void AddRange(SheetView[] sheets) { foreach (var s in sheets) Add(s); }
        protected override void InsertItem(int index, SheetView item) { item.Owner = owner; base.InsertItem(index, item); owner.SheetsChanged(); }
        protected override void SetItem(int index, SheetView item) { item.Owner = owner; base.SetItem(index, item); owner.SheetsChanged(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); owner.SheetsChanged(); }
        protected override void ClearItems() { base.ClearItems(); owner.SheetsChanged(); }
    }

    public class SheetViewEventArgs : EventArgs
    {
        public SheetViewEventArgs(int row, int column) { Row = row; Column = column; }
        public int Row { get; private set; }
        public int Column { get; private set; }
    }

    public class CellClickEventArgs : EventArgs
    {
        public CellClickEventArgs(SpreadView view, int row, int column, int x, int y, MouseButtons button, bool columnHeader, bool rowHeader)
        {
            View = view; Row = row; Column = column; X = x; Y = y; Button = button; ColumnHeader = columnHeader; RowHeader = rowHeader;
        }
        public SpreadView View { get; private set; }
        public int Row { get; private set; }
        public int Column { get; private set; }
        public int X { get; private set; }
        public int Y { get; private set; }
        public MouseButtons Button { get; private set; }
        public bool ColumnHeader { get; private set; }
        public bool RowHeader { get; private set; }
        public bool Cancel { get; set; }
    }

    public class EditorNotifyEventArgs : EventArgs
    {
        public EditorNotifyEventArgs(SpreadView view, Control editingControl, int row, int column) { View = view; EditingControl = editingControl; Row = row; Column = column; }
        public SpreadView View { get; private set; }
        public Control EditingControl { get; private set; }
        public int Row { get; private set; }
        public int Column { get; private set; }
    }

    public class SelectionChangedEventArgs : EventArgs
    {
        public SelectionChangedEventArgs(SpreadView view, CellRange range) { View = view; Range = range; }
        public SpreadView View { get; private set; }
        public CellRange Range { get; private set; }
    }

    public class ChangeEventArgs : EventArgs
    {
        public ChangeEventArgs(SpreadView view, int row, int column) { View = view; Row = row; Column = column; }
        public SpreadView View { get; private set; }
        public int Row { get; private set; }
        public int Column { get; private set; }
    }

    public class LeaveCellEventArgs : EventArgs
    {
        public LeaveCellEventArgs(SpreadView view, int row, int column, int newRow, int newColumn) { View = view; Row = row; Column = column; NewRow = newRow; NewColumn = newColumn; }
        public SpreadView View { get; private set; }
        public int Row { get; private set; }
        public int Column { get; private set; }
        public int NewRow { get; private set; }
        public int NewColumn { get; private set; }
        public bool Cancel { get; set; }
    }

    public class LeftChangeEventArgs : EventArgs
    {
        public LeftChangeEventArgs(SpreadView view, int oldLeft, int newLeft) { View = view; OldLeft = oldLeft; NewLeft = newLeft; }
        public SpreadView View { get; private set; }
        public int OldLeft { get; private set; }
        public int NewLeft { get; private set; }
    }

    /// <summary>A run of columns whose width changed.</summary>
    public class ColumnWidthChangeExtents
    {
        public ColumnWidthChangeExtents(int firstColumn, int lastColumn) { FirstColumn = firstColumn; LastColumn = lastColumn; }
        public int FirstColumn { get; private set; }
        public int LastColumn { get; private set; }
    }

    public class ColumnWidthChangedEventArgs : EventArgs
    {
        public ColumnWidthChangedEventArgs(ColumnWidthChangeExtents[] columnList) { ColumnList = columnList; }
        public ColumnWidthChangeExtents[] ColumnList { get; private set; }
    }

    public class AutoSortingColumnEventArgs : EventArgs
    {
        public AutoSortingColumnEventArgs(int column, bool ascending) { Column = column; Ascending = ascending; }
        public int Column { get; private set; }
        public bool Ascending { get; set; }
        public bool Cancel { get; set; }
    }

    public class SheetTabClickEventArgs : EventArgs
    {
        public SheetTabClickEventArgs(int sheetTabIndex) { SheetTabIndex = sheetTabIndex; }
        public int SheetTabIndex { get; private set; }
        public bool Cancel { get; set; }
    }

    /// <summary>A block of rows/columns dragged to a destination.</summary>
    public class DragDropBlockEventArgs : EventArgs
    {
        public DragDropBlockEventArgs(SpreadView view, int rowBegin, int columnBegin, int rowEnd, int columnEnd,
            int destinationRowBegin, int destinationColumnBegin, int destinationRowEnd, int destinationColumnEnd, bool copy, int action, bool cancel)
        {
            View = view; RowBegin = rowBegin; ColumnBegin = columnBegin; RowEnd = rowEnd; ColumnEnd = columnEnd;
            DestinationRowBegin = destinationRowBegin; DestinationColumnBegin = destinationColumnBegin; DestinationRowEnd = destinationRowEnd; DestinationColumnEnd = destinationColumnEnd;
            Copy = copy; Cancel = cancel;
        }
        public SpreadView View { get; private set; }
        public int RowBegin { get; private set; }
        public int ColumnBegin { get; private set; }
        public int RowEnd { get; private set; }
        public int ColumnEnd { get; private set; }
        public int DestinationRowBegin { get; private set; }
        public int DestinationColumnBegin { get; private set; }
        public int DestinationRowEnd { get; private set; }
        public int DestinationColumnEnd { get; private set; }
        public bool Copy { get; private set; }
        public bool Cancel { get; set; }
    }

    public class AdvanceEventArgs : EventArgs
    {
        public AdvanceEventArgs(bool advanceNext) { AdvanceNext = advanceNext; }
        public bool AdvanceNext { get; private set; }
    }

    public class ChildViewCreatedEventArgs : EventArgs
    {
        public ChildViewCreatedEventArgs(SheetView sheetView) { SheetView = sheetView; }
        public SheetView SheetView { get; private set; }
    }

    public delegate void CellClickEventHandler(object sender, CellClickEventArgs e);
    public delegate void EditorNotifyEventHandler(object sender, EditorNotifyEventArgs e);
    public delegate void SelectionChangedEventHandler(object sender, SelectionChangedEventArgs e);
    public delegate void ChangeEventHandler(object sender, ChangeEventArgs e);
    public delegate void LeaveCellEventHandler(object sender, LeaveCellEventArgs e);
    public delegate void LeftChangeEventHandler(object sender, LeftChangeEventArgs e);
    public delegate void ColumnWidthChangedEventHandler(object sender, ColumnWidthChangedEventArgs e);
    public delegate void AutoSortingColumnEventHandler(object sender, AutoSortingColumnEventArgs e);
    public delegate void SheetTabClickEventHandler(object sender, SheetTabClickEventArgs e);
    public delegate void DragDropBlockEventHandler(object sender, DragDropBlockEventArgs e);
    public delegate void AdvanceEventHandler(object sender, AdvanceEventArgs e);
    public delegate void ChildViewCreatedEventHandler(object sender, ChildViewCreatedEventArgs e);
}
