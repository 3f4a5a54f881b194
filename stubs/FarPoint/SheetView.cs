// Stands in for FarPoint Spread for Windows Forms: the sheet (SheetView) holding cells, spans, selections and bound data.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public delegate void SheetViewEventHandler(object sender, SheetViewEventArgs e);

    public class SheetView : Component, ISupportInitialize
    {
        internal List<Axis> rows = new List<Axis>(), cols = new List<Axis>();
        internal List<Axis> chRows = new List<Axis>(), rhCols = new List<Axis>();
        internal Axis defRow, defCol, defChRow, defRhCol;
        internal DefaultSheetSelectionModel selection;
        internal FpSpread Owner;
        int activeRow, activeCol;

        public SheetView() { Reset(); }
        public SheetView(string name) : this() { SheetName = name; }

        public event SheetViewEventHandler CellChanged;

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Back to an empty sheet of 500 rows and 500 columns, which the designer code and the callers rely on.</summary>
        public void Reset()
        {
            UnhookList();
            rows = new List<Axis>(); cols = new List<Axis>();
            chRows = new List<Axis> { new Axis() }; rhCols = new List<Axis> { new Axis() };
            defRow = new Axis { Size = 20 }; defCol = new Axis { Size = 60 }; defChRow = new Axis { Size = 20 }; defRhCol = new Axis { Size = 36 };
            SetSelectionModel(new DefaultSheetSelectionModel());
            dataSource = null; list = null; props = null; children.Clear();
            RowCount = 500; ColumnCount = 500;
            activeRow = 0; activeCol = 0;
            OperationMode = OperationMode.Normal;
            ColumnHeader = new ColumnHeader(this); RowHeader = new RowHeader(this);
            ColumnHeaderVisible = RowHeaderVisible = true;
            ColumnHeaderAutoText = HeaderAutoText.Letters; RowHeaderAutoText = HeaderAutoText.Numbers;
            AutoGenerateColumns = DataAutoHeadings = DataAutoCellTypes = DataAutoSizeColumns = true;
            FrozenColumnCount = 0;
            Repaint();
        }

        internal void SetSelectionModel(DefaultSheetSelectionModel m)
        {
            if (selection != null) selection.Changed -= SelectionModelChanged;
            selection = m ?? new DefaultSheetSelectionModel();
            selection.Changed += SelectionModelChanged;
            Repaint();
        }
        void SelectionModelChanged(object s, EventArgs e) { Repaint(); }

        internal void Repaint() { Owner?.ModelChanged(); }
        internal Font DefaultFont { get { return Owner != null ? Owner.Font : Control.DefaultFont; } }

        #region properties kept for the designer and the callers
        public string SheetName { get; set; } = "Sheet1";
        public ReferenceStyle ReferenceStyle { get; set; }
        public OperationMode OperationMode { get; set; }
        public SelectionPolicy SelectionPolicy { get { return selection.SelectionPolicy; } set { selection.SelectionPolicy = value; } }
        public SelectionUnit SelectionUnit { get { return selection.SelectionUnit; } set { selection.SelectionUnit = value; } }
        public SelectionStyles SelectionStyle { get; set; } = SelectionStyles.Both;
        public Color SelectionBackColor { get; set; } = Color.FromArgb(180, 200, 235);
        public Color SelectionForeColor { get; set; } = Color.Empty;
        public SheetSkin ActiveSkin { get { return skin; } set { skin = value; value?.Apply(this); Repaint(); } }
        SheetSkin skin;
        internal Color GridLineColor = Color.FromArgb(208, 215, 229), HeaderBackColor = SystemColors.Control, HeaderForeColor = SystemColors.ControlText,
            BackColor = SystemColors.Window, ForeColor = SystemColors.WindowText, EvenRowBackColor = Color.Empty, OddRowBackColor = Color.Empty;
        internal GridLines GridLines = GridLines.Both;
        public GridLine HorizontalGridLine { get; set; }
        public GridLine VerticalGridLine { get; set; }
        public HeaderAutoText RowHeaderAutoText { get; set; }
        public HeaderAutoText ColumnHeaderAutoText { get; set; }
        public bool RowHeaderVisible { get; set; }
        public bool ColumnHeaderVisible { get; set; }
        public int FrozenColumnCount { get; set; }
        internal int LeftColumn;
        internal bool AnySpan;
        public bool DataAutoCellTypes { get; set; }
        public bool DataAutoHeadings { get; set; }
        public bool DataAutoSizeColumns { get; set; }
        public bool AutoGenerateColumns { get; set; }
        public ColumnHeader ColumnHeader { get; private set; }
        public RowHeader RowHeader { get; private set; }
        public SheetModels Models { get { return new SheetModels(this); } }
        #endregion

        #region rows, columns and cells
        public int RowCount
        {
            get { return rows.Count; }
            set { Resize(rows, Math.Max(0, value)); if (activeRow >= rows.Count) activeRow = Math.Max(0, rows.Count - 1); Repaint(); }
        }
        public int ColumnCount
        {
            get { return cols.Count; }
            set { Resize(cols, Math.Max(0, value)); if (activeCol >= cols.Count) activeCol = Math.Max(0, cols.Count - 1); Repaint(); }
        }
        internal int ColumnHeaderRowCount { get { return chRows.Count; } set { Resize(chRows, Math.Max(0, value)); Repaint(); } }
        internal int RowHeaderColumnCount { get { return rhCols.Count; } set { Resize(rhCols, Math.Max(0, value)); Repaint(); } }
        static void Resize(List<Axis> l, int n)
        {
            if (l.Count > n) l.RemoveRange(n, l.Count - n);
            while (l.Count < n) l.Add(new Axis());
        }

        public Cells Cells { get { return new Cells(this, Area.Data); } }
        public Columns Columns { get { return new Columns(this, Area.Data); } }
        public Rows Rows { get { return new Rows(this, Area.Data); } }

        internal Axis RowAxis(Area a, int i)
        {
            var l = a == Area.ColumnHeader ? chRows : rows;
            if (i < 0) return a == Area.ColumnHeader ? defChRow : defRow;
            return i < l.Count ? l[i] : new Axis();
        }
        internal Axis ColAxis(Area a, int i)
        {
            var l = a == Area.RowHeader ? rhCols : cols;
            if (i < 0) return a == Area.RowHeader ? defRhCol : defCol;
            return i < l.Count ? l[i] : new Axis();
        }
        internal float DefaultRowHeight(Area a) { return (a == Area.ColumnHeader ? defChRow : defRow).Size; }
        internal float DefaultColumnWidth(Area a) { return (a == Area.RowHeader ? defRhCol : defCol).Size; }
        internal float RowHeight(Area a, int i) { var x = RowAxis(a, i); return x.Size < 0 ? DefaultRowHeight(a) : x.Size; }
        internal float ColWidth(Area a, int i) { var x = ColAxis(a, i); return x.Size < 0 ? DefaultColumnWidth(a) : x.Size; }

        /// <summary>The stored cell: data cells live in their row, column header cells in their column, row header cells in their row.
        /// Outside the sheet nothing is stored: reads give nothing and writes are dropped.</summary>
        internal CellData Data(Area a, int r, int c, bool create)
        {
            bool inside = r >= 0 && c >= 0 && r < (a == Area.ColumnHeader ? chRows.Count : rows.Count) && c < (a == Area.RowHeader ? rhCols.Count : cols.Count);
            if (!inside) return create ? new CellData() : null;
            List<CellData> l; int i;
            switch (a)
            {
                case Area.ColumnHeader: l = cols[c].Hdr; i = r; break;
                case Area.RowHeader: l = rows[r].Hdr; i = c; break;
                default: l = rows[r].Cells; i = c; break;
            }
            if (i < l.Count && l[i] != null) return l[i];
            if (!create) return null;
            while (l.Count <= i) l.Add(null);
            return l[i] = new CellData();
        }

        internal object GetValue(Area a, int r, int c)
        {
            var p = BoundProperty(a, c);
            if (p != null && r < list.Count)
            {
                var v = p.GetValue(list[r]);
                return v is DBNull ? null : v;
            }
            var d = Data(a, r, c, false);
            return d == null ? null : d.Value;
        }

        internal void SetValue(Area a, int r, int c, object value)
        {
            if (value is DBNull) value = null;
            var old = GetValue(a, r, c);
            var p = BoundProperty(a, c);
            if (p != null && r < list.Count) p.SetValue(list[r], value ?? DBNull.Value);
            else
            {
                if (value == null && Data(a, r, c, false) == null) return;
                Data(a, r, c, true).Value = value;
            }
            Repaint();
            if (a == Area.Data && !Equals(old, value)) CellChanged?.Invoke(this, new SheetViewEventArgs(r, c));
        }

        internal CellType.CellType GetCellType(Area a, int r, int c)
        {
            var d = Data(a, r, c, false);
            if (d != null && d.CellType != null) return d.CellType;
            if (a == Area.Data)
                return RowAxis(a, r).CellType ?? ColAxis(a, c).CellType ?? defRow.CellType ?? defCol.CellType;
            return (a == Area.ColumnHeader ? ColumnHeader.DefaultStyle.CellType : RowHeader.DefaultStyle.CellType);
        }

        internal bool IsLocked(Area a, int r, int c)
        {
            if (a != Area.Data) return true;
            var d = Data(a, r, c, false);
            return d?.Locked ?? RowAxis(a, r).Locked ?? ColAxis(a, c).Locked ?? defRow.Locked ?? defCol.Locked ?? false;
        }

        internal Color GetBackColor(Area a, int r, int c)
        {
            var d = Data(a, r, c, false);
            if (d != null && !d.BackColor.IsEmpty) return d.BackColor;
            if (a != Area.Data) return HeaderBackColor;
            if (!RowAxis(a, r).BackColor.IsEmpty) return RowAxis(a, r).BackColor;
            if (!ColAxis(a, c).BackColor.IsEmpty) return ColAxis(a, c).BackColor;
            var alt = r % 2 == 0 ? EvenRowBackColor : OddRowBackColor;
            return alt.IsEmpty ? BackColor : alt;
        }

        internal Color GetForeColor(Area a, int r, int c)
        {
            var d = Data(a, r, c, false);
            if (d != null && !d.ForeColor.IsEmpty) return d.ForeColor;
            if (a != Area.Data) return HeaderForeColor;
            if (!RowAxis(a, r).ForeColor.IsEmpty) return RowAxis(a, r).ForeColor;
            return ColAxis(a, c).ForeColor.IsEmpty ? ForeColor : ColAxis(a, c).ForeColor;
        }

        internal CellHorizontalAlignment GetHAlign(Area a, int r, int c)
        {
            var d = Data(a, r, c, false);
            if (d != null && d.HAlign.HasValue) return d.HAlign.Value;
            if (a == Area.Data && ColAxis(a, c).HAlign.HasValue) return ColAxis(a, c).HAlign.Value;
            return CellHorizontalAlignment.General;
        }

        internal Font GetFont(Area a, int r, int c)
        {
            var d = Data(a, r, c, false);
            if (d != null && d.Font != null) return d.Font;
            if (a == Area.RowHeader) return RowHeader.DefaultStyle.Font;
            if (a == Area.ColumnHeader) return ColumnHeader.DefaultStyle.Font;
            return RowAxis(a, r).Font ?? ColAxis(a, c).Font ?? DefaultFont;
        }

        internal string FormatValue(CellType.CellType t, object v) { return t != null ? t.Format(v) : Convert.ToString(v, CultureInfo.CurrentCulture) ?? ""; }
        internal object ParseText(CellType.CellType t, string s) { return t != null ? t.Parse(s) : s; }

        /// <summary>Text shown in a header cell: its value, or the automatic letter/number.</summary>
        internal string HeaderText(Area a, int r, int c)
        {
            var v = GetValue(a, r, c);
            if (v != null) return FormatValue(GetCellType(a, r, c), v);
            if (a == Area.ColumnHeader && r == chRows.Count - 1)
                return ColumnHeaderAutoText == HeaderAutoText.Blank ? "" : ColumnHeaderAutoText == HeaderAutoText.Numbers ? (c + 1).ToString() : Letters(c);
            if (a == Area.RowHeader && c == rhCols.Count - 1)
                return RowHeaderAutoText == HeaderAutoText.Blank ? "" : RowHeaderAutoText == HeaderAutoText.Letters ? Letters(r) : (r + 1).ToString();
            return "";
        }
        static string Letters(int i) { string s = ""; i++; while (i > 0) { i--; s = (char)('A' + i % 26) + s; i /= 26; } return s; }

        public void AddRows(int row, int count)
        {
            for (int i = 0; i < count; i++) rows.Insert(Math.Min(row, rows.Count), new Axis());
            ShiftSelection(row, count);
            Repaint();
        }
        public void RemoveRows(int row, int count)
        {
            count = Math.Min(count, rows.Count - row);
            if (count <= 0) return;
            rows.RemoveRange(row, count);
            ShiftSelection(row + count, -count);
            if (activeRow >= rows.Count) activeRow = Math.Max(0, rows.Count - 1);
            Repaint();
        }
        void ShiftSelection(int from, int by)
        {
            for (int i = 0; i < selection.Ranges.Count; i++)
            {
                var s = selection.Ranges[i];
                if (s.Row >= from) selection.Ranges[i] = new CellRange(Math.Max(0, s.Row + by), s.Column, s.RowCount, s.ColumnCount);
            }
        }
        internal void AddColumns(int col, int count)
        {
            for (int i = 0; i < count; i++)
            {
                cols.Insert(Math.Min(col, cols.Count), new Axis());
                foreach (var r in rows) if (col < r.Cells.Count) r.Cells.Insert(col, null);
            }
            Repaint();
        }
        internal void RemoveColumns(int col, int count)
        {
            count = Math.Min(count, cols.Count - col);
            if (count <= 0) return;
            cols.RemoveRange(col, count);
            foreach (var r in rows) if (col < r.Cells.Count) r.Cells.RemoveRange(col, Math.Min(count, r.Cells.Count - col));
            Repaint();
        }

        public void AddSpanCell(int row, int column, int rowCount, int columnCount)
        {
            var d = Data(Area.Data, row, column, true);
            d.RowSpan = Math.Max(1, rowCount); d.ColSpan = Math.Max(1, columnCount); AnySpan = true;
            Repaint();
        }
        public void RemoveSpanCell(int row, int column)
        {
            var d = Data(Area.Data, row, column, false);
            if (d != null) { d.RowSpan = 1; d.ColSpan = 1; }
            Repaint();
        }

        /// <summary>Sorts the rows (whole rows move, with their cells and styles) on one column's values.</summary>
        public bool SortRows(int column, bool ascending, bool showIndicator)
        {
            // showIndicator is never read in this stub, so no sort indicator is drawn in the
            // column header; in Spread, passing true shows one on the sorted column.
            if (list != null)
            {
                var dv = list as DataView; var f = cols[column].DataField;
                if (dv == null || f == null) return false;
                dv.Sort = "[" + f + "]" + (ascending ? " ASC" : " DESC"); children.Clear();
                SyncRows(); return true;
            }
            var keyed = rows.Select((a, i) => new { a, v = GetValue(Area.Data, i, column) }).ToList();
            var cmp = Comparer<object>.Create(CompareValues);
            var sorted = ascending ? keyed.OrderBy(x => x.v, cmp).ToList() : keyed.OrderByDescending(x => x.v, cmp).ToList();
            rows = sorted.Select(x => x.a).ToList();
            Repaint();
            return true;
        }
        internal static int CompareValues(object x, object y)
        {
            if (x == null || y == null) return x == null ? (y == null ? 0 : -1) : 1;
            if (IsNumber(x) && IsNumber(y)) return Convert.ToDouble(x).CompareTo(Convert.ToDouble(y));
            if (x is DateTime && y is DateTime) return ((DateTime)x).CompareTo((DateTime)y);
            return string.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.CurrentCultureIgnoreCase);
        }
        static bool IsNumber(object o) { return o is int || o is long || o is short || o is byte || o is double || o is float || o is decimal; }

        /// <summary>Copies a block (-1 column = whole rows, -1 row = whole columns); dataOnly keeps the target's formatting.</summary>
        public void CopyRange(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly)
        {
            Transfer(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, dataOnly, false);
        }
        public void MoveRange(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly)
        {
            Transfer(fromRow, fromColumn, toRow, toColumn, rowCount, columnCount, dataOnly, true);
        }
        public void SwapRange(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly)
        {
            var a = Snapshot(fromRow, fromColumn, rowCount, columnCount);
            var b = Snapshot(toRow, toColumn, rowCount, columnCount);
            Restore(toRow, toColumn, a, dataOnly); Restore(fromRow, fromColumn, b, dataOnly);
            Repaint();
        }
        void Transfer(int fr, int fc, int tr, int tc, int rc, int cc, bool dataOnly, bool move)
        {
            var snap = Snapshot(fr, fc, rc, cc);
            if (move)
                foreach (var x in snap) { var d = Data(Area.Data, x.Item1, x.Item2, false); SetValue(Area.Data, x.Item1, x.Item2, null); if (d != null && !dataOnly) ClearStyle(d); }
            Restore(tr < 0 ? -1 : tr, tc < 0 ? -1 : tc, snap, dataOnly, fr, fc);
            Repaint();
        }
        static void ClearStyle(CellData d) { d.Tag = null; d.CellType = null; d.Locked = null; d.ColSpan = d.RowSpan = 1; d.BackColor = d.ForeColor = Color.Empty; d.HAlign = null; d.VAlign = null; d.Note = null; d.Font = null; }

        List<Tuple<int, int, object, CellData>> Snapshot(int r0, int c0, int rc, int cc)
        {
            if (r0 < 0) { r0 = 0; rc = rows.Count; }
            if (c0 < 0) { c0 = 0; cc = cols.Count; }
            var l = new List<Tuple<int, int, object, CellData>>();
            for (int r = r0; r < r0 + rc && r < rows.Count; r++)
                for (int c = c0; c < c0 + cc && c < cols.Count; c++)
                {
                    var d = Data(Area.Data, r, c, false);
                    l.Add(Tuple.Create(r, c, GetValue(Area.Data, r, c), d == null ? null : d.Clone()));
                }
            return l;
        }
        void Restore(int tr, int tc, List<Tuple<int, int, object, CellData>> snap, bool dataOnly, int fr = -2, int fc = -2)
        {
            if (snap.Count == 0) return;
            int r0 = fr == -2 ? snap[0].Item1 : Math.Max(0, fr), c0 = fc == -2 ? snap[0].Item2 : Math.Max(0, fc);
            foreach (var x in snap)
            {
                int r = (tr < 0 ? x.Item1 : tr + x.Item1 - r0), c = (tc < 0 ? x.Item2 : tc + x.Item2 - c0);
                if (r >= rows.Count || c >= cols.Count) continue;
                if (!dataOnly)
                {
                    var d = Data(Area.Data, r, c, true);
                    var src = x.Item4 ?? new CellData();
                    d.Tag = src.Tag; d.CellType = src.CellType; d.Locked = src.Locked; d.ColSpan = src.ColSpan; d.RowSpan = src.RowSpan;
                    d.BackColor = src.BackColor; d.ForeColor = src.ForeColor; d.HAlign = src.HAlign; d.VAlign = src.VAlign; d.Note = src.Note; d.Font = src.Font;
                }
                SetValue(Area.Data, r, c, x.Item3);
            }
        }
        #endregion

        #region active cell and selection
        public int ActiveRowIndex
        {
            get { return activeRow; }
            set { activeRow = value; Repaint(); }
        }
        public int ActiveColumnIndex { get { return activeCol; } set { activeCol = value; Repaint(); } }
        public Cell ActiveCell { get { return rows.Count == 0 || cols.Count == 0 ? null : new Cell(this, Area.Data, activeRow, activeCol); } }
        public Row ActiveRow { get { return rows.Count == 0 ? null : new Row(this, Area.Data, activeRow, activeRow); } }
        public void SetActiveCell(int row, int column) { activeRow = row; activeCol = column; Repaint(); }

        public CellRange GetSelection(int index) { return index >= 0 && index < selection.Ranges.Count ? selection.Ranges[index] : null; }
        public CellRange[] GetSelections() { return selection.Ranges.ToArray(); }
        public void AddSelection(int row, int column, int rowCount, int columnCount)
        {
            selection.AddSelection(row, column, rowCount, columnCount);
        }
        public void ClearSelection() { selection.ClearSelection(); }
        public bool IsSelected(int row, int column) { return selection.Ranges.Any(s => s.Contains(row, column)); }
        public bool IsAnyCellInRowSelected(int row) { return selection.Ranges.Any(s => s.Row == -1 || row >= s.Row && row < s.Row + s.RowCount); }
        #endregion

        #region data binding and child views
        object dataSource; internal IList list; PropertyDescriptorCollection props;
        readonly Dictionary<long, SheetView> children = new Dictionary<long, SheetView>();

        /// <summary>A DataSet, DataTable, DataView or list: the rows come from it and bound columns read/write it.
        /// A child view answers its parent's source (the DataSet of the relations), as the program reads it.</summary>
        public object DataSource
        {
            get { return Parent != null ? Parent.DataSource : dataSource; }
            set
            {
                UnhookList(); children.Clear();
                dataSource = value; list = null; props = null;
                if (value != null)
                {
                    var ds = value as DataSet;
                    object src = ds == null ? value : !string.IsNullOrEmpty(dataMember) && ds.Tables.Contains(dataMember) ? ds.Tables[dataMember] : (ds.Tables.Count > 0 ? ds.Tables[0] : null);
                    list = src == null ? null : ListBindingHelper.GetList(src) as IList;
                    if (list != null)
                    {
                        // Child relations show up as list-typed properties: they are child views, not columns.
                        props = new PropertyDescriptorCollection(ListBindingHelper.GetListItemProperties(list).Cast<PropertyDescriptor>()
                            .Where(p => !typeof(IList).IsAssignableFrom(p.PropertyType) && !typeof(IBindingList).IsAssignableFrom(p.PropertyType)).ToArray());
                        // Columns that the program bound to fields (DataField) keep their place: no columns are generated then.
                        if (AutoGenerateColumns && !cols.Any(c => c.DataFieldSet))
                        {
                            ColumnCount = props.Count;
                            for (int i = 0; i < props.Count; i++)
                            {
                                cols[i].DataField = props[i].Name;
                                if (DataAutoHeadings) SetValue(Area.ColumnHeader, chRows.Count - 1, i, props[i].Name);
                            }
                        }
                        var bl = list as IBindingList;
                        if (bl != null) bl.ListChanged += ListChanged;
                    }
                }
                SyncRows();
            }
        }
        string dataMember;
        /// <summary>The table of a DataSet source that the rows come from (empty: the first).</summary>
        public string DataMember
        {
            get { return dataMember ?? ""; }
            set { dataMember = value; if (dataSource != null) DataSource = dataSource; }
        }
        void UnhookList() { var bl = list as IBindingList; if (bl != null) bl.ListChanged -= ListChanged; }
        void ListChanged(object s, ListChangedEventArgs e) { if (e.ListChangedType != ListChangedType.ItemChanged) SyncRows(); else Repaint(); }
        void SyncRows() { if (list != null) { Resize(rows, list.Count); if (activeRow >= rows.Count) activeRow = Math.Max(0, rows.Count - 1); } Repaint(); }
        internal void Rebind() { Repaint(); }

        PropertyDescriptor BoundProperty(Area a, int c)
        {
            if (list == null || a != Area.Data || c < 0 || c >= cols.Count || cols[c].DataField == null) return null;
            return props.Find(cols[c].DataField, true);
        }

        public DataView GetDataView(bool sorted) { return list as DataView; }

        DataRelationCollection Relations { get { var dv = list as DataView; return dv == null ? null : dv.Table.ChildRelations; } }
        public int ChildRelationCount { get { var r = Relations; return r == null ? 0 : r.Count; } }
        public string GetChildRelation(int index) { return Relations[index].RelationName; }
        public string ParentRelationName { get; private set; }
        public SheetView Parent { get; private set; }
        public int ParentRowIndex { get; private set; } = -1;

        /// <summary>The child rows of one row through a relation, as a sheet of their own (made once, then kept).</summary>
        public SheetView GetChildView(int row, int relationIndex)
        {
            var rel = Relations;
            if (rel == null || relationIndex >= rel.Count || row < 0 || row >= list.Count) return null;
            long key = ((long)row << 16) | (uint)relationIndex;
            SheetView child;
            if (children.TryGetValue(key, out child)) return child;
            child = new SheetView { Parent = this, ParentRowIndex = row, ParentRelationName = rel[relationIndex].RelationName, SheetName = rel[relationIndex].RelationName, Owner = Owner };
            child.ActiveSkin = skin;
            child.DataSource = ((DataRowView)list[row]).CreateChildView(rel[relationIndex]);
            children[key] = child;
            Owner?.OnChildViewCreated(child);
            return child;
        }
        public ArrayList GetChildSheets() { return new ArrayList(children.OrderBy(k => k.Key).Select(k => k.Value).ToList()); }
        public void SetRowExpandable(int row, bool expandable) { rows[row].Expandable = expandable; Repaint(); }
        public void ExpandRow(int row, bool expand)
        {
            rows[row].Expanded = expand;
            if (expand) for (int i = 0; i < ChildRelationCount; i++) GetChildView(row, i);
            Repaint();
        }
        public bool IsRowExpanded(int row) { return rows[row].Expanded; }
        /// <summary>
        /// In this stub this always gives back the same index, because SortRows here reorders the
        /// stored rows themselves; in Spread, sorting leaves the model order alone and this call
        /// maps a model row to its place in the sorted view.
        /// </summary>
        public int GetViewRowFromModelRow(int row) { return row; }
        #endregion
    }
}
