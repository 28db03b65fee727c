// Stands in for the GrapeCity MultiRow grid library (GrapeCity.Win.MultiRow), which can't be had here:
// the cells. A template cell is copied into every grid row; each copy keeps its own value, style and items.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace GrapeCity.Win.MultiRow
{
    /// <summary>One cell of a section, placed at Location with Size inside it.</summary>
    public class Cell
    {
        private CellStyle _style;
        private object _value;
        private bool _visible = true;
        private bool _readOnly;

        internal Section Owner;

        public Cell()
        {
            TabStop = true;
            Selectable = true;
            Enabled = true;
        }

        public string Name { get; set; }
        public Point Location { get; set; }
        public Size Size { get; set; }
        public int TabIndex { get; set; }
        public bool TabStop { get; set; }
        public bool Selectable { get; set; }
        public bool Enabled { get; set; }
        public ResizeMode ResizeMode { get; set; }
        public string ToolTipText { get; set; }
        public string DataField { get; set; }
        public object Tag { get; set; }

        public CellStyle Style
        {
            get { return _style ?? (_style = new CellStyle()); }
            set { _style = value; Invalidate(); }
        }

        public bool ReadOnly
        {
            get { return _readOnly; }
            set { _readOnly = value; Invalidate(); }
        }

        public bool Visible
        {
            get { return _visible; }
            set
            {
                if (_visible == value) return;
                _visible = value;
                var g = Grid;
                if (g != null) g.OnCellVisibilityChanged(this);
            }
        }

        public int Width
        {
            get { return Size.Width; }
            set { Size = new Size(value, Size.Height); }
        }

        internal virtual object ComputedValue(object stored) { return stored; }

        /// <summary>The value exactly as it was set (a summary cell's is its total); a change raises CellValueChanged on a grid row.</summary>
        public object Value
        {
            get { return ComputedValue(_value); }
            set
            {
                object old = _value;
                _value = value;
                var g = Grid;
                if (g != null) g.OnCellValueSet(this, old);
            }
        }

        /// <summary>While the cell is edited, what the user typed, picked or ticked (or the value set since); otherwise the formatted value.</summary>
        public object EditedFormattedValue
        {
            get
            {
                var g = Grid;
                if (g != null && g.IsEditing(this)) return g.EditingValue(this);
                return FormattedValue;
            }
        }

        /// <summary>The value as it is shown: formatted by the style's Format where the value takes one.</summary>
        public virtual object FormattedValue
        {
            get { return FormatValue(Value); }
        }

        public string DisplayText
        {
            get { var v = FormattedValue; return v == null ? string.Empty : Convert.ToString(v, CultureInfo.CurrentCulture); }
        }

        public int CellIndex
        {
            get { return Owner == null ? -1 : Owner.Cells.IndexOf(this); }
        }

        public int RowIndex
        {
            get { var r = Owner as Row; return r != null && r.Grid != null ? r.Index : -1; }
        }

        /// <summary>Shows the column under this cell again (header, row and footer cells in its span).</summary>
        public void Expand() { var g = Grid; if (g != null) g.SetColumnVisible(this, true); else Visible = true; }

        /// <summary>Hides the column under this cell (header, row and footer cells in its span).</summary>
        public void Collapse() { var g = Grid; if (g != null) g.SetColumnVisible(this, false); else Visible = false; }

        /// <summary>Row heights are fixed by the template here.</summary>
        public void PerformVerticalAutoFit() { }

        internal GcMultiRow Grid { get { return Owner == null ? null : Owner.Grid; } }

        internal CellStyle StyleOrNull { get { return _style; } }

        internal object RawValue { get { return _value; } set { _value = value; } }

        internal string FormatValue(object value)
        {
            if (value == null || value is DBNull) return string.Empty;
            var g = Grid;
            string format = g != null ? g.ResolveStyle(this).Format : (_style != null ? _style.Format : null);
            var f = value as IFormattable;
            if (!string.IsNullOrEmpty(format) && f != null) return f.ToString(format, CultureInfo.CurrentCulture);
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        internal virtual bool CanEditWithControl { get { return false; } }

        internal void Invalidate()
        {
            var g = Grid;
            if (g != null) g.Invalidate();
        }

        internal virtual Cell Clone()
        {
            var c = (Cell)MemberwiseClone();
            c.Owner = null;
            c._style = _style == null ? null : _style.Clone();
            return c;
        }
    }

    public class HeaderCell : Cell
    {
        public HeaderCell() { ReadOnly = true; }
        public FlatStyle FlatStyle { get; set; }
        public MultiRowSelectionMode SelectionMode { get; set; }
    }

    /// <summary>Header caption; with SortMode Automatic a click sorts the rows by SortCellName.</summary>
    public class ColumnHeaderCell : HeaderCell
    {
        public string SortCellName { get; set; }
        public SortMode SortMode { get; set; }
        internal SortOrder LastSortOrder;
    }

    public class CornerHeaderCell : HeaderCell { }
    public class RowHeaderCell : HeaderCell { }

    public class LabelCell : Cell
    {
        public LabelCell() { ReadOnly = true; }
    }

    /// <summary>Edited with a TextBoxEditingControl.</summary>
    public class TextBoxCell : Cell
    {
        public int MaxLength { get; set; }
        public bool HighlightText { get; set; }
        internal override bool CanEditWithControl { get { return true; } }
    }

    /// <summary>Edited with a ComboBoxEditingControl holding this cell's own Items.</summary>
    public class ComboBoxCell : Cell
    {
        private ComboBoxItemCollection _items = new ComboBoxItemCollection();
        private object _dataSource;

        public ComboBoxCell()
        {
            DropDownStyle = MultiRowComboBoxStyle.DropDownList;
            MaxDropDownItems = 8;
        }

        public ComboBoxItemCollection Items { get { return _items; } }
        public MultiRowComboBoxStyle DropDownStyle { get; set; }
        public int DropDownWidth { get; set; }
        public int MaxDropDownItems { get; set; }
        public int MaxLength { get; set; }
        public bool HighlightText { get; set; }

        public CellButtonVisibility ShowDropDownButton
        {
            get { return _button; }
            set { _button = value; Invalidate(); }
        }
        private CellButtonVisibility _button;

        /// <summary>A list to take the items from.</summary>
        public object DataSource
        {
            get { return _dataSource; }
            set
            {
                _dataSource = value;
                _items.Clear();
                var list = value as IEnumerable;
                if (list != null) foreach (var o in list) _items.Add(o);
            }
        }

        internal override bool CanEditWithControl { get { return true; } }

        internal override Cell Clone()
        {
            var c = (ComboBoxCell)base.Clone();
            c._items = new ComboBoxItemCollection();
            foreach (var o in _items) c._items.Add(o);
            return c;
        }
    }

    /// <summary>Holds a Boolean; a click or Space flips its edited state, which the Value takes when the edit ends.</summary>
    public class CheckBoxCell : Cell
    {
        public ContentAlignment CheckAlign { get; set; }

        public override object FormattedValue
        {
            get { var v = Value; return v is bool ? (bool)v : v != null && !(v is DBNull) && Convert.ToBoolean(v, CultureInfo.InvariantCulture); }
        }
    }

    /// <summary>Shows the Image in its Value.</summary>
    public class ImageCell : Cell
    {
        public ImageCell() { ReadOnly = true; }
        public ImageCellLayout ImageLayout { get; set; }
        public override object FormattedValue { get { return Value; } }
    }

    /// <summary>Shows the sum of the cell named in Calculation over all rows of the grid.</summary>
    public class SummaryCell : Cell
    {
        public SummaryCell() { ReadOnly = true; }
        public MathStatistics Calculation { get; set; }

        /// <summary>The total of the calculated cell over the grid's rows.</summary>
        internal override object ComputedValue(object stored)
        {
            var g = Grid;
            if (g == null || Calculation == null || string.IsNullOrEmpty(Calculation.CellName)) return stored;
            decimal sum = 0;
            foreach (Row row in g.Rows)
            {
                Cell c = row.Cells.Find(Calculation.CellName);
                decimal d;
                if (c != null && c.Value != null
                    && decimal.TryParse(Convert.ToString(c.Value, CultureInfo.CurrentCulture), NumberStyles.Number, CultureInfo.CurrentCulture, out d))
                    sum += d;
            }
            return sum;
        }
    }

    /// <summary>The cells of a section, by index (the order they were added in) or by name.</summary>
    public class CellCollection : IEnumerable<Cell>
    {
        private readonly List<Cell> _cells = new List<Cell>();
        private readonly Section _owner;

        internal CellCollection(Section owner) { _owner = owner; }

        public Cell this[int index] { get { return _cells[index]; } }

        public Cell this[string name]
        {
            get
            {
                Cell c = Find(name);
                if (c == null) throw new ArgumentException("No cell is named '" + name + "'.", "name");
                return c;
            }
        }

        public int Count { get { return _cells.Count; } }

        public void Add(Cell cell)
        {
            cell.Owner = _owner;
            _cells.Add(cell);
            _owner.OnCellsChanged();
        }

        public void AddRange(Cell[] cells)
        {
            foreach (var c in cells) Add(c);
        }

        /// <summary>Removes <paramref name="count"/> cells starting at <paramref name="index"/>.</summary>
        public void Remove(int index, int count)
        {
            for (int i = index; i < index + count; i++) _cells[i].Owner = null;
            _cells.RemoveRange(index, count);
            _owner.OnCellsChanged();
        }

        public IEnumerator<Cell> GetEnumerator() { return _cells.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }

        internal int IndexOf(Cell cell) { return _cells.IndexOf(cell); }

        internal Cell Find(string name)
        {
            if (name == null) return null;
            foreach (var c in _cells) if (c.Name == name) return c;
            foreach (var c in _cells) if (string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase)) return c;
            return null;
        }
    }

    /// <summary>The list items of one combo box cell.</summary>
    public class ComboBoxItemCollection : IEnumerable<object>
    {
        private readonly List<object> _items = new List<object>();

        public object this[int index] { get { return _items[index]; } }
        public int Count { get { return _items.Count; } }

        public int Add(object item) { _items.Add(item); return _items.Count - 1; }
        public void AddRange(object[] items) { _items.AddRange(items); }
        public void Clear() { _items.Clear(); }
        public int IndexOf(object item) { return _items.IndexOf(item); }

        public IEnumerator<object> GetEnumerator() { return _items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}
