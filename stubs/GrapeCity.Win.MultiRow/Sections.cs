// Stands in for the GrapeCity MultiRow grid library (GrapeCity.Win.MultiRow), which can't be had here:
// sections (the row, column headers and footers), their collections and the template that lays them out.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;

namespace GrapeCity.Win.MultiRow
{
    /// <summary>A band of absolutely placed cells: a row, a column header or a column footer.</summary>
    public class Section
    {
        private bool _visible = true;
        private bool _readOnly;
        private CellStyle _defaultCellStyle;
        private Color _backColor;

        internal GcMultiRow Grid;
        internal int IndexValue = -1;
        internal bool SelectedValue;

        public Section()
        {
            Cells = new CellCollection(this);
            Selectable = true;
        }

        public CellCollection Cells { get; private set; }
        public string Name { get; set; }
        public int Height { get; set; }
        public int Width { get; set; }
        public object Tag { get; set; }
        public bool Selectable { get; set; }

        public Color BackColor
        {
            get { return _backColor; }
            set { _backColor = value; Invalidate(); }
        }

        public CellStyle DefaultCellStyle
        {
            get { return _defaultCellStyle; }
            set { _defaultCellStyle = value; Invalidate(); }
        }

        /// <summary>Row index in the grid (section index for headers and footers); -1 outside a grid.</summary>
        public int Index { get { return IndexValue; } }

        public bool ReadOnly
        {
            get { return _readOnly; }
            set { _readOnly = value; Invalidate(); }
        }

        /// <summary>A row is selected when it is among the grid's SelectedRows.</summary>
        public bool Selected
        {
            get { return SelectedValue; }
            set
            {
                var row = this as Row;
                if (row != null && Grid != null) Grid.SetRowSelected(row, value);
                else SelectedValue = value;
            }
        }

        /// <summary>A hidden row takes no space and can't hold the current cell.</summary>
        public bool Visible
        {
            get { return _visible; }
            set
            {
                if (_visible == value) return;
                _visible = value;
                if (Grid != null) Grid.OnSectionVisibilityChanged(this);
            }
        }

        /// <summary>Height given, or else the bottom of the lowest cell.</summary>
        internal int LayoutHeight
        {
            get
            {
                if (Height > 0) return Height;
                int h = 0;
                foreach (var c in Cells) h = Math.Max(h, c.Location.Y + c.Size.Height);
                return h;
            }
        }

        internal virtual void OnCellsChanged() { }

        internal void Invalidate()
        {
            if (Grid != null) Grid.Invalidate();
        }

        /// <summary>A copy with copies of every cell; grid membership, selection and tag are not copied.</summary>
        internal T CloneSection<T>() where T : Section, new()
        {
            var s = new T();
            s.Name = Name;
            s.Height = Height;
            s.Width = Width;
            s._backColor = _backColor;
            s._defaultCellStyle = _defaultCellStyle == null ? null : _defaultCellStyle.Clone();
            s._readOnly = _readOnly;
            s._visible = _visible;
            s.Selectable = Selectable;
            foreach (var c in Cells) s.Cells.Add(c.Clone());
            return s;
        }
    }

    public class Row : Section
    {
        /// <summary>The list item the row stands for when the grid has a DataSource; Nothing for unbound rows.</summary>
        public object DataBoundItem { get { return DataBoundItemValue; } }

        internal object DataBoundItemValue;

        /// <summary>True when some part of the row is in view.</summary>
        public bool Displayed { get { return Grid != null && Grid.IsRowDisplayed(this); } }

        public RowState State { get { return RowState.Unchanged; } }

        public Cell this[string cellName] { get { return Cells[cellName]; } }
    }

    public class ColumnHeaderSection : Section { }
    public class ColumnFooterSection : Section { }

    /// <summary>The grid's rows; the same Row object stands for a row while it is in the grid.</summary>
    public class RowCollection : IEnumerable<Row>
    {
        private readonly GcMultiRow _grid;
        internal readonly List<Row> List = new List<Row>();

        internal RowCollection(GcMultiRow grid) { _grid = grid; }

        public Row this[int index] { get { return List[index]; } }
        public int Count { get { return List.Count; } }

        /// <summary>Appends a row; returns its index, or -1 when a RowsAdding handler cancelled it.</summary>
        public int Add() { return _grid.InsertRows(List.Count, 1); }

        /// <summary>Inserts a row at <paramref name="index"/>; returns its index, or -1 when cancelled.</summary>
        public int Insert(int index) { return _grid.InsertRows(index, 1); }

        public void Clear() { _grid.RemoveRows(0, List.Count); }
        public void Remove(Row row) { int i = List.IndexOf(row); if (i >= 0) _grid.RemoveRows(i, 1); }

        /// <summary>Removes <paramref name="count"/> rows starting at <paramref name="index"/>.</summary>
        public void Remove(int index, int count)
        {
            if (index < 0 || count < 0 || index + count > List.Count) throw new ArgumentOutOfRangeException("index");
            _grid.RemoveRows(index, count);
        }

        public void RemoveAt(int index)
        {
            if (index < 0 || index >= List.Count) throw new ArgumentOutOfRangeException("index");
            _grid.RemoveRows(index, 1);
        }

        public IEnumerator<Row> GetEnumerator() { return ((IEnumerable<Row>)List.ToArray()).GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>The selected rows, in the order they were selected; the current row comes first.</summary>
    public class SelectedRowCollection : IEnumerable<Row>
    {
        internal readonly List<Row> List = new List<Row>();

        public Row this[int index] { get { return List[index]; } }
        public int Count { get { return List.Count; } }
        public IEnumerator<Row> GetEnumerator() { return ((IEnumerable<Row>)List.ToArray()).GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>The selected cells: the current cell.</summary>
    public class SelectedCellCollection : IEnumerable<Cell>
    {
        private readonly GcMultiRow _grid;
        internal SelectedCellCollection(GcMultiRow grid) { _grid = grid; }

        private List<Cell> Items
        {
            get { var l = new List<Cell>(); var c = _grid.CurrentCell; if (c != null) l.Add(c); return l; }
        }

        public Cell this[int index] { get { return Items[index]; } }
        public int Count { get { return Items.Count; } }
        public IEnumerator<Cell> GetEnumerator() { return Items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class ColumnHeaderSectionCollection : IEnumerable<ColumnHeaderSection>
    {
        internal readonly List<ColumnHeaderSection> List = new List<ColumnHeaderSection>();

        public ColumnHeaderSection this[int index] { get { return List[index]; } }
        public int Count { get { return List.Count; } }
        public void AddRange(ColumnHeaderSection[] sections) { List.AddRange(sections); }
        public IEnumerator<ColumnHeaderSection> GetEnumerator() { return List.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class ColumnFooterSectionCollection : IEnumerable<ColumnFooterSection>
    {
        internal readonly List<ColumnFooterSection> List = new List<ColumnFooterSection>();

        public ColumnFooterSection this[int index] { get { return List[index]; } }
        public int Count { get { return List.Count; } }
        public void AddRange(ColumnFooterSection[] sections) { List.AddRange(sections); }
        public IEnumerator<ColumnFooterSection> GetEnumerator() { return List.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>
    /// The layout of a grid: one Row whose cells every grid row copies, column header sections above the
    /// rows, footer sections below, and the named styles the cells refer to. A grid takes a copy when the
    /// template is assigned, so the template can be changed before that.
    /// </summary>
    public class Template : Component
    {
        public Template()
        {
            Row = new Row();
            ColumnHeaders = new ColumnHeaderSectionCollection();
            ColumnFooters = new ColumnFooterSectionCollection();
            NamedCellStyles = new NamedCellStyleDictionary();
        }

        public Row Row { get; private set; }
        public ColumnHeaderSectionCollection ColumnHeaders { get; private set; }
        public ColumnFooterSectionCollection ColumnFooters { get; private set; }
        public NamedCellStyleDictionary NamedCellStyles { get; private set; }
        public int Width { get; set; }
        public int Height { get; set; }
        public CellStyle RowsDefaultCellStyle { get; set; }
        public CellStyle AlternatingRowsDefaultCellStyle { get; set; }
        public CellStyle ColumnHeadersDefaultCellStyle { get; set; }
        public CellStyle ColumnHeadersDefaultHeaderCellStyle { get; set; }
        public CellStyle ColumnFootersDefaultCellStyle { get; set; }

        /// <summary>Width given, or else the right edge of the widest section.</summary>
        internal int LayoutWidth
        {
            get
            {
                if (Width > 0) return Width;
                var all = new List<Section> { Row };
                all.AddRange(ColumnHeaders.List);
                all.AddRange(ColumnFooters.List);
                return all.SelectMany(s => s.Cells).Select(c => c.Location.X + c.Size.Width).DefaultIfEmpty(0).Max();
            }
        }
    }
}
