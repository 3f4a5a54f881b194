// Stands in for FarPoint Spread for Windows Forms: the FpSpread control (painting, mouse, keyboard, editing, events) and its views.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using FarPoint.Win.Spread.Model;
using CT = FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    /// <summary>A workbook view: the spread's own sheets, or the child sheet shown under a parent row.</summary>
    public class SpreadView
    {
        readonly FpSpread owner; readonly SheetView sheet;
        internal SpreadView(FpSpread o, SheetView s) { owner = o; sheet = s; }
        public Collection<SheetView> Sheets { get { return sheet == null ? (Collection<SheetView>)owner.Sheets : new Collection<SheetView> { sheet }; } }
        public SheetView GetSheetView() { return sheet ?? owner.ActiveSheet; }
        public SpreadView Parent { get { return sheet == null ? null : sheet.Parent != null && sheet.Parent.Parent != null ? owner.ViewFor(sheet.Parent) : owner.GetRootWorkbook(); } }
        public SpreadView GetActiveWorkbook() { return owner.activeView ?? owner.GetRootWorkbook(); }
        public SpreadView GetSpreadView(SheetView sheetView, int rowViewportIndex, int columnViewportIndex) { return sheetView == null ? null : sheetView.Parent == null ? owner.GetRootWorkbook() : owner.ViewFor(sheetView); }
        public void SetViewportLeftColumn(int columnViewportIndex, int column)
        {
            if (sheet == null) owner.SetViewportLeftColumn(columnViewportIndex, column);
            else { sheet.LeftColumn = Math.Max(0, column); owner.Invalidate(); }
        }
        public Control EditingControl { get { return owner.EditingControl; } }
    }

    public class FpSpread : Control, ISupportInitialize
    {
        readonly SheetViewCollection sheets;
        int activeIndex;
        readonly SpreadView root;
        internal SpreadView activeView;
        readonly Dictionary<SheetView, SpreadView> views = new Dictionary<SheetView, SpreadView>();
        readonly VScrollBar vs = new VScrollBar();
        readonly HScrollBar hs = new HScrollBar();
        readonly CT.GeneralCellType generalType = new CT.GeneralCellType();
        const int TabH = 20, Indent = 16;

        public FpSpread()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            sheets = new SheetViewCollection(this);
            root = new SpreadView(this, null);
            vs.Visible = hs.Visible = false;
            vs.Scroll += (s, e) => { topLine = vs.Value; Invalidate(); };
            hs.Scroll += (s, e) => SetLeft(hs.Value, true);
            Controls.Add(vs); Controls.Add(hs);
            BackColor = SystemColors.AppWorkspace;
        }

        public void BeginInit() { }
        public void EndInit() { }

        #region events
        public event CellClickEventHandler CellClick, CellDoubleClick;
        public event EditorNotifyEventHandler ButtonClicked, EditChange;
        public event SelectionChangedEventHandler SelectionChanged;
        public event EventHandler EditModeOn, EditModeOff;
        public event ChangeEventHandler Change;
        public event LeaveCellEventHandler LeaveCell;
        public event LeftChangeEventHandler LeftChange;
        public event ColumnWidthChangedEventHandler ColumnWidthChanged;
        public event AutoSortingColumnEventHandler AutoSortingColumn;
        public event SheetTabClickEventHandler SheetTabClick;
        public event DragDropBlockEventHandler DragDropBlock;
        public event AdvanceEventHandler Advance;
        public event ChildViewCreatedEventHandler ChildViewCreated;
        internal void OnChildViewCreated(SheetView child) { ChildViewCreated?.Invoke(this, new ChildViewCreatedEventArgs(child)); }
        #endregion

        #region properties kept for the designer and the callers
        /// <summary>
        /// These settings are only stored and nothing reads them again, so there are no split
        /// boxes, text tips, collapsed borders or max-aligned scroll bars; Spread uses them for
        /// split boxes, tips over cut-off text, border joining and scroll bar range.
        /// </summary>
        public SplitBoxPolicy ColumnSplitBoxPolicy { get; set; }
        public SplitBoxPolicy RowSplitBoxPolicy { get; set; }
        public BorderStyle BorderStyle { get { return border; } set { border = value; Invalidate(); } }
        BorderStyle border = BorderStyle.Fixed3D;
        public TipAppearance TextTipAppearance { get; set; } = new TipAppearance();
        public TextTipPolicy TextTipPolicy { get; set; }
        public ScrollBarPolicy HorizontalScrollBarPolicy { get; set; }
        public ScrollBarPolicy VerticalScrollBarPolicy { get; set; }
        public bool EditModeReplace { get; set; }
        public BorderCollapse BorderCollapse { get; set; }
        public bool ScrollBarMaxAlign { get; set; }
        public bool AllowDragDrop { get; set; }
        public TabStrip TabStrip { get; } = new TabStrip();
        public SheetViewCollection Sheets { get { return sheets; } }
        public Control EditingControl { get { return editor ?? closingEditor; } }

        /// <summary>Setting False leaves the cell being edited, keeping what was typed.</summary>
        public bool EditMode { get { return editor != null; } set { if (value) { var s = ActiveSheet; if (s != null) BeginEdit(s, s.ActiveRowIndex, s.ActiveColumnIndex, null); } else EndEdit(true); } }

        object dataSource;
        public object DataSource
        {
            get { return dataSource; }
            set { dataSource = value; if (sheets.Count == 0) sheets.Add(new SheetView()); sheets[0].DataSource = value; }
        }

        public SheetView ActiveSheet
        {
            get { return activeIndex >= 0 && activeIndex < sheets.Count ? sheets[activeIndex] : null; }
            set { int i = sheets.IndexOf(value); if (i >= 0) ActiveSheetIndex = i; }
        }
        public int ActiveSheetIndex
        {
            get { return activeIndex; }
            set { if (value != activeIndex) { EndEdit(true); activeIndex = value; topLine = 0; ModelChanged(); } }
        }
        internal void SheetsChanged() { if (activeIndex >= sheets.Count) activeIndex = Math.Max(0, sheets.Count - 1); ModelChanged(); }

        public SpreadView GetRootWorkbook() { return root; }
        internal SpreadView ViewFor(SheetView s)
        {
            if (s == null || s.Parent == null) return root;
            SpreadView v;
            if (!views.TryGetValue(s, out v)) views[s] = v = new SpreadView(this, s);
            return v;
        }
        SpreadView ViewOf(SheetView s) { return s.Parent == null ? root : ViewFor(s); }
        #endregion

        #region scrolling
        int topLine;
        /// <summary>
        /// Only one viewport exists here, so the viewport index is ignored and the call goes
        /// straight to SetLeft; in Spread the index picks which split pane scrolls.
        /// </summary>
        public void SetViewportLeftColumn(int columnViewportIndex, int column) { SetLeft(column, false); }
        /// <summary>
        /// The position argument is ignored, and the column always becomes the left column (clamped
        /// by SetLeft on the active sheet, set as given on any other sheet). Spread can also put it
        /// in the middle or at the right edge, as HorizontalPosition says.
        /// </summary>
        public void ShowColumn(int sheetIndex, int column, HorizontalPosition position)
        {
            if (sheetIndex == activeIndex) SetLeft(column, false);
            else if (sheetIndex >= 0 && sheetIndex < sheets.Count) sheets[sheetIndex].LeftColumn = column;
        }
        void SetLeft(int column, bool byUser)
        {
            var s = ActiveSheet; if (s == null) return;
            int old = s.LeftColumn;
            s.LeftColumn = Math.Max(s.FrozenColumnCount, Math.Min(column, Math.Max(0, s.ColumnCount - 1)));
            if (old == s.LeftColumn) return;
            EndEdit(true);
            Invalidate();
            if (byUser) LeftChange?.Invoke(this, new LeftChangeEventArgs(root, old, s.LeftColumn));
        }
        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            EndEdit(true);
            topLine = Math.Max(0, Math.Min(topLine - Math.Sign(e.Delta) * 3, Math.Max(0, BuildLines().Count - 1)));
            Invalidate();
        }
        #endregion

        #region layout
        /// <summary>A line of the grid: a row of the active sheet, or (when a row is expanded) a child sheet's header or row.</summary>
        internal class Line { public SheetView S; public int Row, Depth, Y, H; }
        internal class VCol { public int Col, X, W; }

        List<Line> lineCache;
        internal void ModelChanged() { lineCache = null; Invalidate(); }
        List<Line> BuildLines() { return lineCache ?? (lineCache = MakeLines()); }
        List<Line> MakeLines()
        {
            var l = new List<Line>();
            var s = ActiveSheet;
            if (s != null) AddLines(l, s, 0);
            return l;
        }
        void AddLines(List<Line> l, SheetView s, int depth)
        {
            if (depth > 0 && s.ColumnHeaderVisible) l.Add(new Line { S = s, Row = -1, Depth = depth, H = (int)s.RowHeight(Area.ColumnHeader, s.ColumnHeaderRowCount - 1) });
            for (int r = 0; r < s.RowCount; r++)
            {
                if (!s.rows[r].Visible) continue;
                l.Add(new Line { S = s, Row = r, Depth = depth, H = (int)s.RowHeight(Area.Data, r) });
                if (s.rows[r].Expanded)
                    for (int i = 0; i < s.ChildRelationCount; i++) { var c = s.GetChildView(r, i); if (c != null) AddLines(l, c, depth + 1); }
            }
        }

        Rectangle Inner
        {
            get
            {
                var r = ClientRectangle;
                if (border != BorderStyle.None) r.Inflate(-1, -1);
                if (vs.Visible) r.Width -= vs.Width;
                if (hs.Visible || sheets.Count > 1) r.Height -= Math.Max(hs.Visible ? hs.Height : 0, sheets.Count > 1 ? TabH : 0);
                return r;
            }
        }
        int HeaderHeight(SheetView s) { return !s.ColumnHeaderVisible ? 0 : Enumerable.Range(0, s.ColumnHeaderRowCount).Where(i => s.chRows[i].Visible).Sum(i => (int)s.RowHeight(Area.ColumnHeader, i)); }
        int RowHeaderWidth(SheetView s) { return !s.RowHeaderVisible ? 0 : Enumerable.Range(0, s.RowHeaderColumnCount).Where(i => s.rhCols[i].Visible).Sum(i => (int)s.ColWidth(Area.RowHeader, i)); }

        List<VCol> ColLayout(SheetView s, int x, int right)
        {
            var l = new List<VCol>();
            for (int c = 0; c < s.ColumnCount && x < right; c++)
            {
                if (c >= s.FrozenColumnCount && c < s.LeftColumn) continue;
                if (!s.cols[c].Visible) continue;
                int w = (int)s.ColWidth(Area.Data, c);
                if (w <= 0) continue;
                l.Add(new VCol { Col = c, X = x, W = w }); x += w;
            }
            return l;
        }
        List<VCol> RowHeaderLayout(SheetView s, int x)
        {
            var l = new List<VCol>();
            if (!s.RowHeaderVisible) return l;
            for (int c = 0; c < s.RowHeaderColumnCount; c++)
            {
                if (!s.rhCols[c].Visible) continue;
                int w = (int)s.ColWidth(Area.RowHeader, c);
                if (w <= 0) continue;
                l.Add(new VCol { Col = c, X = x, W = w }); x += w;
            }
            return l;
        }

        /// <summary>Lines from the top line down to the bottom, with their y.</summary>
        List<Line> VisibleLines(List<Line> all, int y, int bottom)
        {
            var l = new List<Line>();
            for (int i = Math.Min(topLine, Math.Max(0, all.Count - 1)); i < all.Count && y < bottom; i++) { all[i].Y = y; y += all[i].H; l.Add(all[i]); }
            return l;
        }

        void UpdateScrollBars(List<Line> all, SheetView s)
        {
            var cr = ClientRectangle; int b = border != BorderStyle.None ? 1 : 0;
            int visibleLines = Math.Max(1, (cr.Height - (s == null ? 0 : HeaderHeight(s)) - TabH) / 20);
            bool v = VerticalScrollBarPolicy == ScrollBarPolicy.Always || VerticalScrollBarPolicy == ScrollBarPolicy.AsNeeded && all.Count > visibleLines;
            bool h = s != null && (HorizontalScrollBarPolicy == ScrollBarPolicy.Always || HorizontalScrollBarPolicy == ScrollBarPolicy.AsNeeded &&
                Enumerable.Range(0, s.ColumnCount).Where(c => s.cols[c].Visible).Sum(c => (int)s.ColWidth(Area.Data, c)) + RowHeaderWidth(s) > cr.Width - 20);
            int tabW = sheets.Count > 1 ? Math.Min(cr.Width / 2, sheets.Count * 90) : 0;
            vs.Visible = v; hs.Visible = h;
            vs.SetBounds(cr.Right - vs.Width - b, cr.Top + b, vs.Width, cr.Height - 2 * b - (h || sheets.Count > 1 ? Math.Max(hs.Height, sheets.Count > 1 ? TabH : 0) : 0));
            hs.SetBounds(cr.Left + b + tabW, cr.Bottom - hs.Height - b, cr.Width - 2 * b - tabW - (v ? vs.Width : 0), hs.Height);
            vs.Maximum = Math.Max(0, all.Count - 1 + visibleLines - 1); vs.LargeChange = visibleLines; vs.Value = Math.Min(topLine, vs.Maximum);
            if (s != null)
            {
                hs.Minimum = 0; hs.Maximum = Math.Max(0, s.ColumnCount - 1 + 4); hs.LargeChange = 5;
                hs.Value = Math.Max(0, Math.Min(s.LeftColumn, hs.Maximum));
            }
        }
        #endregion

        #region painting
        protected override void OnPaint(PaintEventArgs pe)
        {
            var g = pe.Graphics;
            g.Clear(BackColor);
            var s = ActiveSheet;
            var all = lineCache = MakeLines();
            topLine = Math.Max(0, Math.Min(topLine, Math.Max(0, all.Count - 1)));
            UpdateScrollBars(all, s);
            var inner = Inner;
            if (s != null)
            {
                g.SetClip(inner);
                int hh = HeaderHeight(s), rw = RowHeaderWidth(s);
                var cols = ColLayout(s, inner.X + rw, inner.Right);
                // column header, with its spans
                int y = inner.Y;
                var hrows = new List<Line>();
                for (int hr = 0; s.ColumnHeaderVisible && hr < s.ColumnHeaderRowCount; hr++)
                    if (s.chRows[hr].Visible) { int h = (int)s.RowHeight(Area.ColumnHeader, hr); hrows.Add(new Line { Row = hr, Y = y, H = h }); y += h; }
                foreach (var hl in hrows)
                    foreach (var c in cols)
                    {
                        var an = HeaderAnchor(s, hl.Row, c.Col);
                        if (an == null) { PaintCellAt(g, s, Area.ColumnHeader, hl.Row, c.Col, new Rectangle(c.X, hl.Y, c.W, hl.H), false, false); continue; }
                        var first = cols.FirstOrDefault(k => k.Col >= an.Item2);
                        if (first != c || hl != hrows.First(k => k.Row >= an.Item1)) continue;
                        var d = s.Data(Area.ColumnHeader, an.Item1, an.Item2, false);
                        int w = cols.Where(k => k.Col >= an.Item2 && k.Col < an.Item2 + d.ColSpan).Sum(k => k.W);
                        int h2 = hrows.Where(k => k.Row >= an.Item1 && k.Row < an.Item1 + d.RowSpan).Sum(k => k.H);
                        PaintCellAt(g, s, Area.ColumnHeader, an.Item1, an.Item2, new Rectangle(c.X, hl.Y, w, h2), false, false);
                    }
                if (hh > 0 && rw > 0) PaintHeaderBox(g, s, new Rectangle(inner.X, inner.Y, rw, hh), "");
                var lines = VisibleLines(all, inner.Y + hh, inner.Bottom);
                var layouts = new Dictionary<SheetView, List<VCol>> { { s, cols } };
                foreach (var ln in lines)
                {
                    int x0 = inner.X + ln.Depth * Indent;
                    if (ln.Depth > 0)
                        using (var b = new SolidBrush(SystemColors.ControlLight)) g.FillRectangle(b, inner.X, ln.Y, x0 - inner.X, ln.H);
                    var rh = RowHeaderLayout(ln.S, x0);
                    int xd = rh.Count > 0 ? rh.Last().X + rh.Last().W : x0;
                    List<VCol> lc;
                    if (!layouts.TryGetValue(ln.S, out lc)) layouts[ln.S] = lc = ColLayout(ln.S, xd, inner.Right);
                    if (ln.Row < 0)
                    {
                        foreach (var c in lc) PaintCellAt(g, ln.S, Area.ColumnHeader, ln.S.ColumnHeaderRowCount - 1, c.Col, new Rectangle(c.X, ln.Y, c.W, ln.H), false, false);
                        if (rh.Count > 0) PaintHeaderBox(g, ln.S, new Rectangle(x0, ln.Y, xd - x0, ln.H), "");
                        continue;
                    }
                    foreach (var c in rh) PaintCellAt(g, ln.S, Area.RowHeader, ln.Row, c.Col, new Rectangle(c.X, ln.Y, c.W, ln.H), false, false);
                    if (ln.S.ChildRelationCount > 0 && ln.S.rows[ln.Row].Expandable) PaintExpander(g, new Rectangle(x0, ln.Y, Indent, ln.H), ln.S.rows[ln.Row].Expanded);
                    foreach (var c in lc)
                    {
                        var anchor = SpanAnchor(ln.S, ln.Row, c.Col);
                        if (anchor != null)
                        {
                            if (anchor.Item1 == ln.Row && anchor.Item2 == c.Col || !IsDrawn(ln.S, anchor.Item1, anchor.Item2, lines, lc))
                                PaintDataCell(g, ln.S, anchor.Item1, anchor.Item2, SpanRect(ln.S, anchor.Item1, anchor.Item2, ln, c, lines, lc));
                            continue;
                        }
                        PaintDataCell(g, ln.S, ln.Row, c.Col, new Rectangle(c.X, ln.Y, c.W, ln.H));
                    }
                    var bd = ln.S.rows[ln.Row].Border as LineBorder;
                    if (bd != null && lc.Count > 0) bd.Draw(g, new Rectangle(xd, ln.Y, lc.Last().X + lc.Last().W - xd, ln.H));
                }
                if (editor != null && editSheet != null) PlaceEditor(lines, layouts);
                g.ResetClip();
            }
            if (sheets.Count > 1) PaintTabs(g);
            if (border != BorderStyle.None) ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
        }

        /// <summary>The column header cell whose span covers this one, or null.</summary>
        static Tuple<int, int> HeaderAnchor(SheetView s, int r, int c)
        {
            for (int rr = r; rr >= 0; rr--)
                for (int cc = c; cc >= 0 && cc > c - 60; cc--)
                {
                    var d = s.Data(Area.ColumnHeader, rr, cc, false);
                    if (d != null && (d.ColSpan > 1 || d.RowSpan > 1) && rr + d.RowSpan > r && cc + d.ColSpan > c) return Tuple.Create(rr, cc);
                }
            return null;
        }

        /// <summary>The (row, column) of the span covering a cell, or null when no span covers it.</summary>
        Tuple<int, int> SpanAnchor(SheetView s, int r, int c)
        {
            if (!s.AnySpan || r >= s.RowCount) return null;
            for (int rr = r; rr >= 0 && rr > r - 50; rr--)
            {
                var cells = s.rows[rr].Cells;
                for (int cc = Math.Min(c, cells.Count - 1); cc >= 0 && cc > c - 60; cc--)
                {
                    var d = cells[cc];
                    if (d != null && (d.ColSpan > 1 || d.RowSpan > 1) && rr + d.RowSpan > r && cc + d.ColSpan > c) return Tuple.Create(rr, cc);
                }
            }
            return null;
        }
        bool IsDrawn(SheetView s, int r, int c, List<Line> lines, List<VCol> lc) { return lines.Any(l => l.S == s && l.Row == r) && lc.Any(k => k.Col == c); }
        Rectangle SpanRect(SheetView s, int r, int c, Line ln, VCol vc, List<Line> lines, List<VCol> lc)
        {
            var d = s.Data(Area.Data, r, c, false);
            int x = vc.X;
            for (int k = c; k < vc.Col; k++) if (s.cols[k].Visible && (k < s.FrozenColumnCount || k >= s.LeftColumn)) x -= (int)s.ColWidth(Area.Data, k);
            int w = 0;
            for (int k = c; k < c + d.ColSpan && k < s.ColumnCount; k++) if (s.cols[k].Visible && (k < s.FrozenColumnCount || k >= s.LeftColumn || k >= vc.Col)) w += (int)s.ColWidth(Area.Data, k);
            int y = ln.Y;
            for (int k = r; k < ln.Row; k++) if (s.rows[k].Visible) y -= (int)s.RowHeight(Area.Data, k);
            int h = 0;
            for (int k = r; k < r + d.RowSpan && k < s.RowCount; k++) if (s.rows[k].Visible) h += (int)s.RowHeight(Area.Data, k);
            return new Rectangle(x, y, w, h);
        }

        Appearance AppearanceOf(SheetView s, Area a, int r, int c)
        {
            return new Appearance
            {
                BackColor = s.GetBackColor(a, r, c), ForeColor = s.GetForeColor(a, r, c), Font = s.GetFont(a, r, c),
                SelectionBackColor = s.SelectionBackColor, SelectionForeColor = s.SelectionForeColor, HAlign = s.GetHAlign(a, r, c)
            };
        }

        void PaintDataCell(Graphics g, SheetView s, int r, int c, Rectangle rect)
        {
            if (editor != null && s == editSheet && r == editRow && c == editCol)
            {
                using (var b = new SolidBrush(s.GetBackColor(Area.Data, r, c))) g.FillRectangle(b, rect);
                return;
            }
            bool sel = s.IsSelected(r, c) && s.SelectionStyle != SelectionStyles.None;
            PaintCellAt(g, s, Area.Data, r, c, rect, sel, s == ActiveSheet || s == activeView?.GetSheetView());
        }

        void PaintCellAt(Graphics g, SheetView s, Area a, int r, int c, Rectangle rect, bool selected, bool mayBeActive)
        {
            if (rect.Width <= 0 || rect.Height <= 0) return;
            var ap = AppearanceOf(s, a, r, c);
            var ct = s.GetCellType(a, r, c);
            if (a != Area.Data)
            {
                if (ct != null && ct.Clickable) ct.PaintCell(g, rect, ap, s.GetValue(a, r, c), false, true, 1f);
                else PaintHeaderBox(g, s, rect, s.HeaderText(a, r, c), ap);
                return;
            }
            var gs = g.Save();
            g.IntersectClip(rect);
            try { (ct ?? generalType).PaintCell(g, rect, ap, s.GetValue(a, r, c), selected, s.IsLocked(a, r, c), 1f); }
            catch (Exception) { }
            g.Restore(gs);
            var d = s.Data(a, r, c, false);
            if (d != null && !string.IsNullOrEmpty(d.Note))
                g.FillPolygon(Brushes.Red, new[] { new Point(rect.Right - 6, rect.Y), new Point(rect.Right, rect.Y), new Point(rect.Right, rect.Y + 6) });
            using (var p = new Pen(s.GridLineColor))
            {
                bool hor = s.GridLines == GridLines.Both || s.GridLines == GridLines.Horizontal, ver = s.GridLines == GridLines.Both || s.GridLines == GridLines.Vertical;
                if (s.HorizontalGridLine != null && s.HorizontalGridLine.Type == GridLineType.None) hor = false;
                if (s.VerticalGridLine != null && s.VerticalGridLine.Type == GridLineType.None) ver = false;
                if (hor) g.DrawLine(p, rect.X, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
                if (ver) g.DrawLine(p, rect.Right - 1, rect.Y, rect.Right - 1, rect.Bottom - 1);
            }
            if (mayBeActive && r == s.ActiveRowIndex && c == s.ActiveColumnIndex && Focused && s.OperationMode != OperationMode.RowMode)
                using (var p = new Pen(Color.Black, 2)) g.DrawRectangle(p, rect.X + 1, rect.Y + 1, rect.Width - 3, rect.Height - 3);
        }

        void PaintHeaderBox(Graphics g, SheetView s, Rectangle r, string text, Appearance ap = null)
        {
            using (var b = new SolidBrush(ap != null ? ap.BackColor : s.HeaderBackColor)) g.FillRectangle(b, r);
            using (var p = new Pen(SystemColors.ControlDark)) { g.DrawLine(p, r.X, r.Bottom - 1, r.Right - 1, r.Bottom - 1); g.DrawLine(p, r.Right - 1, r.Y, r.Right - 1, r.Bottom - 1); }
            if (!string.IsNullOrEmpty(text))
            {
                var al = ap == null || ap.HAlign == CellHorizontalAlignment.General || ap.HAlign == CellHorizontalAlignment.Center ? TextFormatFlags.HorizontalCenter : ap.HAlign == CellHorizontalAlignment.Right ? TextFormatFlags.Right : TextFormatFlags.Left;
                TextRenderer.DrawText(g, text, ap != null ? ap.Font : s.DefaultFont, Rectangle.Inflate(r, -2, 0), ap != null ? ap.ForeColor : s.HeaderForeColor,
                    al | TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix);
            }
        }

        static void PaintExpander(Graphics g, Rectangle r, bool expanded)
        {
            var b = new Rectangle(r.X + (r.Width - 9) / 2, r.Y + (r.Height - 9) / 2, 9, 9);
            g.FillRectangle(Brushes.White, b); g.DrawRectangle(Pens.Gray, b);
            g.DrawLine(Pens.Black, b.X + 2, b.Y + 4, b.Right - 2, b.Y + 4);
            if (!expanded) g.DrawLine(Pens.Black, b.X + 4, b.Y + 2, b.X + 4, b.Bottom - 2);
        }

        List<Rectangle> TabRects()
        {
            var l = new List<Rectangle>(); int x = 2, y = ClientRectangle.Bottom - TabH - 1;
            using (var g = CreateGraphics())
                foreach (var s in sheets) { int w = TextRenderer.MeasureText(g, s.SheetName ?? "", Font).Width + 16; l.Add(new Rectangle(x, y, w, TabH)); x += w; }
            return l;
        }
        void PaintTabs(Graphics g)
        {
            var rects = TabRects();
            for (int i = 0; i < rects.Count; i++)
            {
                g.FillRectangle(i == activeIndex ? Brushes.White : SystemBrushes.Control, rects[i]);
                g.DrawRectangle(SystemPens.ControlDark, rects[i]);
                TextRenderer.DrawText(g, sheets[i].SheetName, i == activeIndex ? new Font(Font, FontStyle.Bold) : Font, rects[i], ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }
        #endregion

        #region hit testing
        internal class Hit { public SheetView S; public Area A; public int Row = -1, Col = -1; public bool Expander; public int ResizeCol = -1; public int Tab = -1; public Rectangle Rect; }

        Hit HitTest(Point p)
        {
            var h = new Hit();
            if (sheets.Count > 1)
            {
                var tabs = TabRects();
                for (int i = 0; i < tabs.Count; i++) if (tabs[i].Contains(p)) { h.Tab = i; return h; }
            }
            var s = ActiveSheet; var inner = Inner;
            if (s == null || !inner.Contains(p)) return h;
            int hh = HeaderHeight(s), rw = RowHeaderWidth(s);
            var cols = ColLayout(s, inner.X + rw, inner.Right);
            if (p.Y < inner.Y + hh)
            {
                h.S = s; h.A = Area.ColumnHeader;
                int y = inner.Y;
                for (int hr = 0; hr < s.ColumnHeaderRowCount; hr++)
                {
                    if (!s.chRows[hr].Visible) continue;
                    int rh = (int)s.RowHeight(Area.ColumnHeader, hr);
                    if (p.Y < y + rh) { h.Row = hr; break; }
                    y += rh;
                }
                foreach (var c in cols)
                {
                    if (Math.Abs(p.X - (c.X + c.W)) <= 3 && s.cols[c.Col].Resizable) h.ResizeCol = c.Col;
                    if (p.X >= c.X && p.X < c.X + c.W) { h.Col = c.Col; h.Rect = new Rectangle(c.X, y, c.W, 0); }
                }
                var ha = h.Row >= 0 && h.Col >= 0 ? HeaderAnchor(s, h.Row, h.Col) : null;
                if (ha != null) { h.Row = ha.Item1; h.Col = ha.Item2; }
                return h;
            }
            var lines = VisibleLines(BuildLines(), inner.Y + hh, inner.Bottom);
            var ln = lines.FirstOrDefault(l => p.Y >= l.Y && p.Y < l.Y + l.H);
            if (ln == null) return h;
            h.S = ln.S;
            int x0 = inner.X + ln.Depth * Indent;
            var rhl = RowHeaderLayout(ln.S, x0);
            int xd = rhl.Count > 0 ? rhl.Last().X + rhl.Last().W : x0;
            var lc = ln.S == s ? cols : ColLayout(ln.S, xd, inner.Right);
            if (ln.Row < 0)
            {
                h.A = Area.ColumnHeader; h.Row = ln.S.ColumnHeaderRowCount - 1;
                var c = lc.FirstOrDefault(k => p.X >= k.X && p.X < k.X + k.W);
                if (c != null) h.Col = c.Col;
                return h;
            }
            h.Row = ln.Row;
            if (p.X < xd)
            {
                h.A = Area.RowHeader;
                var c = rhl.FirstOrDefault(k => p.X >= k.X && p.X < k.X + k.W);
                h.Col = c == null ? 0 : c.Col;
                h.Expander = ln.S.ChildRelationCount > 0 && ln.S.rows[ln.Row].Expandable && p.X < x0 + Indent;
                return h;
            }
            h.A = Area.Data;
            var vc = lc.FirstOrDefault(k => p.X >= k.X && p.X < k.X + k.W);
            if (vc == null) { h.Row = -1; return h; }
            h.Col = vc.Col;
            var an = SpanAnchor(ln.S, ln.Row, vc.Col);
            if (an != null) { h.Row = an.Item1; h.Col = an.Item2; h.Rect = SpanRect(ln.S, an.Item1, an.Item2, ln, vc, lines, lc); }
            else h.Rect = new Rectangle(vc.X, ln.Y, vc.W, ln.H);
            return h;
        }

        public CellRange GetCellFromPixel(int rowViewportIndex, int columnViewportIndex, int x, int y)
        {
            var h = HitTest(new Point(x, y));
            return h.A == Area.Data && h.Row >= 0 ? new CellRange(h.Row, h.Col, 1, 1) : new CellRange(-1, -1, 0, 0);
        }
        #endregion

        #region mouse
        int resizeCol = -1, resizeStartX; float resizeStartW;
        Hit downHit; bool dragging;

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            var h = HitTest(e.Location);
            if (editor != null) EndEdit(true);
            if (h.Tab >= 0)
            {
                var a = new SheetTabClickEventArgs(h.Tab);
                SheetTabClick?.Invoke(this, a);
                if (!a.Cancel) ActiveSheetIndex = h.Tab;
                return;
            }
            if (h.S == null) return;
            var s = h.S; var view = ViewOf(s);
            if (h.A == Area.ColumnHeader && h.ResizeCol >= 0 && e.Button == MouseButtons.Left)
            {
                resizeCol = h.ResizeCol; resizeStartX = e.X; resizeStartW = s.ColWidth(Area.Data, resizeCol); return;
            }
            if (h.Expander && e.Button == MouseButtons.Left) { s.ExpandRow(h.Row, !s.IsRowExpanded(h.Row)); return; }
            if (h.A == Area.Data && h.Row < 0) return;
            var args = new CellClickEventArgs(view, h.Row, h.A == Area.RowHeader ? -1 : h.Col, e.X, e.Y, e.Button, h.A == Area.ColumnHeader, h.A == Area.RowHeader);
            CellClick?.Invoke(this, args);
            if (args.Cancel || e.Button != MouseButtons.Left) return;
            activeView = view;
            if (h.A == Area.ColumnHeader)
            {
                if (h.Col >= 0 && s.cols[h.Col].AllowAutoSort && s == ActiveSheet)
                {
                    bool asc = sortCol != h.Col || !sortAsc;
                    var sa = new AutoSortingColumnEventArgs(h.Col, asc);
                    AutoSortingColumn?.Invoke(this, sa);
                    if (!sa.Cancel) { s.SortRows(h.Col, sa.Ascending, true); sortCol = h.Col; sortAsc = sa.Ascending; }
                }
                return;
            }
            int col = h.A == Area.RowHeader ? Math.Max(0, s.LeftColumn) : h.Col;
            // Only a block of whole rows, picked up from the row header, can be dragged here.
            // Spread's drag and drop also moves rectangular blocks of cells, which is why
            // DragDropBlockEventArgs carries column bounds.
            if (AllowDragDrop && h.A == Area.RowHeader && s.IsSelected(h.Row, -1)) { downHit = h; dragging = true; return; }
            if (!MoveActive(s, h.Row, col)) return;
            Select(s, h.Row, h.Col, h.A == Area.RowHeader, ModifierKeys);
            downHit = h;
            if (h.A == Area.Data && !s.IsLocked(Area.Data, h.Row, h.Col) && s.OperationMode != OperationMode.ReadOnly)
            {
                var ct = s.GetCellType(Area.Data, h.Row, h.Col);
                if (ct != null && ct.Clickable) ClickCellType(s, h.Row, h.Col, ct);
                else if (ct is CT.CellType.ComboBoxCellType && CanEdit(s)) BeginEdit(s, h.Row, h.Col, null);
            }
        }
        int sortCol = -1; bool sortAsc;

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (resizeCol >= 0)
            {
                var s = ActiveSheet; s.cols[resizeCol].Size = Math.Max(0, resizeStartW + e.X - resizeStartX); Invalidate(); return;
            }
            var h = HitTest(e.Location);
            Cursor = h.A == Area.ColumnHeader && h.ResizeCol >= 0 ? Cursors.VSplit : Cursors.Default;
            if (e.Button == MouseButtons.Left && downHit != null && !dragging && h.S == downHit.S && h.Row >= 0 && h.A != Area.ColumnHeader
                && (downHit.S.OperationMode == OperationMode.Normal || downHit.S.OperationMode == OperationMode.ExtendedSelect || downHit.S.OperationMode == OperationMode.ReadOnly))
            {
                var s = downHit.S; bool rowsOnly = downHit.A == Area.RowHeader || s.SelectionUnit == SelectionUnit.Row || s.OperationMode == OperationMode.ExtendedSelect;
                int r0 = Math.Min(downHit.Row, h.Row), r1 = Math.Max(downHit.Row, h.Row), c0 = Math.Min(downHit.Col, h.Col), c1 = Math.Max(downHit.Col, h.Col);
                var last = s.GetSelection(s.GetSelections().Length - 1);
                var want = rowsOnly ? new CellRange(r0, -1, r1 - r0 + 1, -1) : new CellRange(r0, c0, r1 - r0 + 1, c1 - c0 + 1);
                if (last == null || last.ToString() != want.ToString())
                {
                    if (last != null) s.selection.Ranges.RemoveAt(s.selection.Ranges.Count - 1);
                    s.selection.Ranges.Add(want); Invalidate();
                    SelectionChanged?.Invoke(this, new SelectionChangedEventArgs(ViewOf(s), want));
                }
            }
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (resizeCol >= 0)
            {
                int c = resizeCol; resizeCol = -1;
                ColumnWidthChanged?.Invoke(this, new ColumnWidthChangedEventArgs(new[] { new ColumnWidthChangeExtents(c, c) }));
            }
            if (dragging && downHit != null)
            {
                dragging = false;
                var h = HitTest(e.Location); var s = downHit.S;
                var sel = s.GetSelections().FirstOrDefault(r => r.Row <= downHit.Row && downHit.Row < r.Row + r.RowCount);
                if (sel != null && h.S == s && h.Row >= 0 && (h.Row < sel.Row || h.Row >= sel.Row + sel.RowCount))
                {
                    int dest = h.Row > sel.Row ? h.Row - sel.RowCount + 1 : h.Row;
                    var a = new DragDropBlockEventArgs(ViewOf(s), sel.Row, -1, sel.Row + sel.RowCount - 1, -1, dest, -1, dest + sel.RowCount - 1, -1, false, 0, false);
                    DragDropBlock?.Invoke(this, a);
                    if (!a.Cancel) { s.MoveRange(sel.Row, -1, dest, -1, sel.RowCount, -1, false); s.ClearSelection(); s.AddSelection(dest, -1, sel.RowCount, -1); }
                }
            }
            downHit = null;
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            var h = HitTest(e.Location);
            if (h.S == null || h.Tab >= 0 || h.Expander || h.ResizeCol >= 0 || h.A == Area.Data && h.Row < 0) return;
            var args = new CellClickEventArgs(ViewOf(h.S), h.Row, h.A == Area.RowHeader ? -1 : h.Col, e.X, e.Y, e.Button, h.A == Area.ColumnHeader, h.A == Area.RowHeader);
            CellDoubleClick?.Invoke(this, args);
            if (!args.Cancel && h.A == Area.Data && e.Button == MouseButtons.Left && editor == null && !IsDisposed && Visible)
            {
                var ct = h.S.GetCellType(Area.Data, h.Row, h.Col);
                if ((ct == null || !ct.Clickable) && CanEdit(h.S) && !h.S.IsLocked(Area.Data, h.Row, h.Col)) BeginEdit(h.S, h.Row, h.Col, null);
            }
        }

        /// <summary>Moves the active cell, raising LeaveCell first; false when a handler cancels.</summary>
        bool MoveActive(SheetView s, int row, int col)
        {
            if (row == s.ActiveRowIndex && col == s.ActiveColumnIndex) return true;
            var a = new LeaveCellEventArgs(ViewOf(s), s.ActiveRowIndex, s.ActiveColumnIndex, row, col);
            LeaveCell?.Invoke(this, a);
            if (a.Cancel) return false;
            s.SetActiveCell(row, col);
            return true;
        }

        void Select(SheetView s, int row, int col, bool wholeRow, Keys mods)
        {
            var mode = s.OperationMode;
            bool rows = wholeRow || s.SelectionUnit == SelectionUnit.Row || mode == OperationMode.RowMode || mode == OperationMode.SingleSelect || mode == OperationMode.MultiSelect || mode == OperationMode.ExtendedSelect;
            var r = rows ? new CellRange(row, -1, 1, -1) : new CellRange(row, col, 1, 1);
            var list = s.selection.Ranges;
            if ((mode == OperationMode.ExtendedSelect || s.SelectionPolicy == SelectionPolicy.MultiRange && mode == OperationMode.Normal) && (mods & Keys.Control) != 0 || mode == OperationMode.MultiSelect)
            {
                var same = list.FirstOrDefault(x => x.ToString() == r.ToString());
                if (same != null) list.Remove(same); else list.Add(r);
            }
            else if ((mode == OperationMode.ExtendedSelect || mode == OperationMode.Normal) && (mods & Keys.Shift) != 0 && list.Count > 0)
            {
                var a = list[list.Count - 1];
                int r0 = Math.Min(a.Row, row), r1 = Math.Max(a.Row + Math.Max(1, a.RowCount) - 1, row);
                list.Clear(); list.Add(new CellRange(r0, rows ? -1 : Math.Min(a.Column, col), r1 - r0 + 1, rows ? -1 : Math.Abs(col - a.Column) + 1));
            }
            else { list.Clear(); list.Add(r); }
            Invalidate();
            SelectionChanged?.Invoke(this, new SelectionChangedEventArgs(ViewOf(s), list.Count > 0 ? list[list.Count - 1] : r));
        }

        /// <summary>Check boxes flip, then ButtonClicked is raised with the cell's editing control; hyperlinks open.</summary>
        void ClickCellType(SheetView s, int row, int col, CT.CellType ct)
        {
            var ctl = ct.GetEditorControl(AppearanceOf(s, Area.Data, row, col), 1f);
            if (ct is CT.CellType.CheckBoxCellType)
            {
                bool v = !CT.CellType.CheckBoxCellType.IsChecked(s.GetValue(Area.Data, row, col));
                ct.SetEditorValue(v);
                s.SetValue(Area.Data, row, col, v);
                Change?.Invoke(this, new ChangeEventArgs(ViewOf(s), row, col));
            }
            var link = ct as CT.CellType.HyperLinkCellType;
            if (link != null && !string.IsNullOrEmpty(link.Link)) { try { System.Diagnostics.Process.Start(link.Link); } catch (Exception) { } }
            ButtonClicked?.Invoke(this, new EditorNotifyEventArgs(ViewOf(s), ctl, row, col));
        }
        #endregion

        #region keyboard
        protected override bool IsInputKey(Keys k)
        {
            switch (k & Keys.KeyCode) { case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right: case Keys.Enter: case Keys.Home: case Keys.End: case Keys.PageUp: case Keys.PageDown: return true; }
            return base.IsInputKey(k);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            var s = activeView?.GetSheetView() ?? ActiveSheet;
            if (s == null || e.Handled || s.RowCount == 0 || s.ColumnCount == 0) return;
            int r = s.ActiveRowIndex, c = s.ActiveColumnIndex;
            switch (e.KeyCode)
            {
                case Keys.Up: r = Step(s, r, -1, true); break;
                case Keys.Down: r = Step(s, r, 1, true); break;
                // Page keys move a fixed 10 visible rows here, not by the number of rows in view.
                // Spread moves by a page of visible rows.
                case Keys.PageUp: r = Step(s, r, -10, true); break;
                case Keys.PageDown: r = Step(s, r, 10, true); break;
                case Keys.Left: c = Step(s, c, -1, false); break;
                case Keys.Right: c = Step(s, c, 1, false); break;
                case Keys.Home: c = Step(s, -1, 1, false); break;
                case Keys.End: c = Step(s, s.ColumnCount, -1, false); break;
                case Keys.F2: if (CanEdit(s) && !s.IsLocked(Area.Data, r, c)) BeginEdit(s, r, c, null); return;
                case Keys.Space:
                    var ct = s.GetCellType(Area.Data, r, c);
                    if (ct != null && ct.Clickable && !s.IsLocked(Area.Data, r, c) && s.OperationMode != OperationMode.ReadOnly) { ClickCellType(s, r, c, ct); e.Handled = true; }
                    return;
                default: return;
            }
            e.Handled = true;
            if (r == s.ActiveRowIndex && c == s.ActiveColumnIndex) { Advance?.Invoke(this, new AdvanceEventArgs(e.KeyCode == Keys.Down || e.KeyCode == Keys.Right)); return; }
            if (MoveActive(s, r, c)) { Select(s, r, c, false, e.Modifiers); EnsureVisible(s, r, c); }
        }
        static int Step(SheetView s, int i, int by, bool rows)
        {
            int n = rows ? s.RowCount : s.ColumnCount, j = i, last = i;
            for (int k = 0; k < Math.Abs(by); k++)
            {
                do j += Math.Sign(by); while (j >= 0 && j < n && !(rows ? s.rows[j].Visible : s.cols[j].Visible));
                if (j < 0 || j >= n) break;
                last = j;
            }
            return last < 0 ? 0 : last;
        }
        void EnsureVisible(SheetView s, int r, int c)
        {
            if (s != ActiveSheet) { Invalidate(); return; }
            var all = BuildLines();
            int idx = all.FindIndex(l => l.S == s && l.Row == r);
            var inner = Inner;
            int room = Math.Max(1, (inner.Height - HeaderHeight(s)) / 20 - 1);
            if (idx >= 0 && idx < topLine) topLine = idx;
            else if (idx >= topLine + room) topLine = idx - room + 1;
            if (c >= s.FrozenColumnCount && c < s.LeftColumn) SetLeft(c, true);
            else if (c >= s.FrozenColumnCount && !ColLayout(s, inner.X + RowHeaderWidth(s), inner.Right).Any(k => k.Col == c && k.X + k.W <= inner.Right)) SetLeft(s.LeftColumn + 1, true);
            Invalidate();
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled || editor != null || char.IsControl(e.KeyChar)) return;
            var s = activeView?.GetSheetView() ?? ActiveSheet;
            if (s == null || s.RowCount == 0 || s.ColumnCount == 0 || !CanEdit(s) || s.IsLocked(Area.Data, s.ActiveRowIndex, s.ActiveColumnIndex)) return;
            var ct = s.GetCellType(Area.Data, s.ActiveRowIndex, s.ActiveColumnIndex);
            if (ct != null && ct.Clickable) return;
            BeginEdit(s, s.ActiveRowIndex, s.ActiveColumnIndex, e.KeyChar);
            e.Handled = true;
        }
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); Invalidate(); }
        #endregion

        #region editing
        Control editor, closingEditor; CT.CellType editType; SheetView editSheet; int editRow, editCol;

        /// <summary>A cell being edited holds what is typed in its editor (the value that the editor would give it).</summary>
        internal bool EditorValue(SheetView s, int row, int col, out object value)
        {
            value = null;
            if (editor == null || s != editSheet || row != editRow || col != editCol) return false;
            try { value = editType.GetEditorValue(); return true; } catch (Exception) { return false; }
        }

        static bool CanEdit(SheetView s) { return s.OperationMode == OperationMode.Normal || s.OperationMode == OperationMode.RowMode; }

        void BeginEdit(SheetView s, int row, int col, char? first)
        {
            if (editor != null) EndEdit(true);
            if (row < 0 || col < 0 || row >= s.RowCount || col >= s.ColumnCount) return;
            var ct = s.GetCellType(Area.Data, row, col) ?? generalType;
            if (ct.Clickable) return;
            var ap = AppearanceOf(s, Area.Data, row, col);
            var ctl = ct.GetEditorControl(ap, 1f);
            if (ctl == null) return;
            editType = ct; editSheet = s; editRow = row; editCol = col;
            ct.SetEditorValue(s.GetValue(Area.Data, row, col));
            ctl.Font = ap.Font; ctl.BackColor = ap.BackColor;
            var tb = ctl as TextBoxBase;
            if (first.HasValue && tb != null) { tb.Text = first.Value.ToString(); tb.SelectionStart = tb.TextLength; }
            else if (tb != null && !EditModeReplace) tb.SelectionStart = tb.TextLength; else if (tb != null) tb.SelectAll();
            ctl.TextChanged += EditorChanged;
            ctl.KeyDown += EditorKeyDown;
            ctl.KeyPress += EditorKeyPress;
            ctl.Leave += EditorLeave;
            var cb = ctl as ComboBox;
            if (cb != null) cb.SelectionChangeCommitted += EditorChanged;
            editor = ctl;
            ctl.Visible = false;
            Controls.Add(ctl);
            Invalidate(); Update();
            ctl.Visible = true;
            ctl.BringToFront();
            ctl.Focus();
            EditModeOn?.Invoke(this, EventArgs.Empty);
            if (cb != null && !first.HasValue) try { cb.DroppedDown = true; } catch (Exception) { }
        }

        void PlaceEditor(List<Line> lines, Dictionary<SheetView, List<VCol>> layouts)
        {
            var ln = lines.FirstOrDefault(l => l.S == editSheet && l.Row == editRow);
            List<VCol> lc;
            VCol vc = ln != null && layouts.TryGetValue(editSheet, out lc) ? lc.FirstOrDefault(k => k.Col == editCol) : null;
            if (vc == null) { editor.Bounds = Rectangle.Empty; return; }
            var d = editSheet.Data(Area.Data, editRow, editCol, false);
            var r = d != null && (d.ColSpan > 1 || d.RowSpan > 1) ? SpanRect(editSheet, editRow, editCol, ln, vc, lines, layouts[editSheet]) : new Rectangle(vc.X, ln.Y, vc.W, ln.H);
            r.Width -= 1; r.Height -= 1;
            if (editor is ComboBox) r.Height = Math.Max(r.Height, editor.Height);
            if (editor.Bounds != r) editor.Bounds = r;
        }

        void EditorChanged(object sender, EventArgs e)
        {
            if (editor != null) EditChange?.Invoke(this, new EditorNotifyEventArgs(ViewOf(editSheet), editor, editRow, editCol));
        }
        void EditorKeyPress(object sender, KeyPressEventArgs e) { OnKeyPress(e); }
        // Tab out of the editor: Mono raises Leave before the focus has moved, so whether it left the grid is read once it has.
        void EditorLeave(object sender, EventArgs e) { if (editor != null) BeginInvoke((Action)(() => { if (editor != null && !ContainsFocus) EndEdit(true); })); }
        void EditorKeyDown(object sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Escape: e.Handled = true; e.SuppressKeyPress = true; EndEdit(false); break;
                case Keys.Enter:
                    if (editor is TextBox && ((TextBox)editor).Multiline && e.Shift) return;
                    e.Handled = true; e.SuppressKeyPress = true; EndEdit(true); break;
                case Keys.Up: case Keys.Down:
                    if (editor is ComboBox || editor is TextBox && ((TextBox)editor).Multiline) return;
                    e.Handled = true; EndEdit(true); OnKeyDown(new KeyEventArgs(e.KeyData)); break;
                case Keys.Tab:
                    e.Handled = true; e.SuppressKeyPress = true; EndEdit(true); OnKeyDown(new KeyEventArgs(e.Shift ? Keys.Left : Keys.Right)); break;
            }
        }

        /// <summary>Leaves edit mode; on commit the editor's value goes to the cell and Change is raised, then EditModeOff.</summary>
        void EndEdit(bool commit)
        {
            var ctl = editor;
            if (ctl == null) return;
            editor = null;
            ctl.TextChanged -= EditorChanged; ctl.KeyDown -= EditorKeyDown; ctl.KeyPress -= EditorKeyPress; ctl.Leave -= EditorLeave;
            var cb = ctl as ComboBox;
            if (cb != null) cb.SelectionChangeCommitted -= EditorChanged;
            var s = editSheet;
            bool hadFocus = ctl.ContainsFocus;
            if (commit && editRow < s.RowCount && editCol < s.ColumnCount)
            {
                var old = s.GetValue(Area.Data, editRow, editCol);
                object v = null; bool ok = true;
                try { v = editType.GetEditorValue(); } catch (Exception) { ok = false; }
                if (ok && !Equals(old, v) && !(old == null && v is string && (string)v == ""))
                {
                    try { s.SetValue(Area.Data, editRow, editCol, v); Change?.Invoke(this, new ChangeEventArgs(ViewOf(s), editRow, editCol)); }
                    catch (ArgumentException) { }
                    catch (FormatException) { }
                    catch (InvalidCastException) { }
                }
            }
            Controls.Remove(ctl);
            editSheet = null;
            if (hadFocus) Focus();
            Invalidate();
            // the editor is still the EditingControl while EditModeOff is raised
            closingEditor = ctl;
            try { EditModeOff?.Invoke(this, EventArgs.Empty); } finally { closingEditor = null; }
        }
        #endregion

        #region search and export
        /// <summary>Finds a cell whose text equals (exactMatch) or contains the string, row by row in the block.</summary>
        public void Search(int sheetIndex, string searchString, bool matchCase, bool exactMatch, bool useWildcards, bool searchByColumns,
            int rowStart, int columnStart, int rowEnd, int columnEnd, ref int rowFound, ref int columnFound)
        {
            rowFound = -1; columnFound = -1;
            var s = sheets[sheetIndex];
            var cmp = matchCase ? StringComparison.CurrentCulture : StringComparison.CurrentCultureIgnoreCase;
            // useWildcards and searchByColumns are ignored, so the block is always scanned row by
            // row with a plain text comparison. Spread honours wildcard patterns and a
            // column-first order.
            for (int r = Math.Max(0, rowStart); r <= rowEnd && r < s.RowCount; r++)
                for (int c = Math.Max(0, columnStart); c <= columnEnd && c < s.ColumnCount; c++)
                {
                    var t = new Cell(s, Area.Data, r, c).Text ?? "";
                    if (exactMatch ? string.Equals(t, searchString, cmp) : t.IndexOf(searchString ?? "", cmp) >= 0) { rowFound = r; columnFound = c; return; }
                }
        }

        public bool SaveExcel(string fileName, IncludeHeaders headers) { return ExcelExport.Save(this, fileName, headers); }
        #endregion

        protected override void OnResize(EventArgs e) { base.OnResize(e); Invalidate(); }
    }
}
