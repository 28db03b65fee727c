// Stands in for the GrapeCity MultiRow grid library (GrapeCity.Win.MultiRow), which can't be had here:
// cell positions, event data and the editing controls.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace GrapeCity.Win.MultiRow
{
    /// <summary>A cell by row index and cell index, or by row index and cell name.</summary>
    public struct CellPosition
    {
        private readonly int _rowIndex;
        private readonly int _cellIndex;
        private readonly string _cellName;
        private readonly CellScope _scope;

        public CellPosition(int rowIndex, int cellIndex) : this(CellScope.Row, rowIndex, cellIndex) { }

        public CellPosition(int rowIndex, string cellName)
        {
            _scope = CellScope.Row;
            _rowIndex = rowIndex;
            _cellIndex = -1;
            _cellName = cellName;
        }

        public CellPosition(CellScope scope, int sectionIndex, int cellIndex)
        {
            _scope = scope;
            _rowIndex = sectionIndex;
            _cellIndex = cellIndex;
            _cellName = null;
        }

        public int RowIndex { get { return _rowIndex; } }
        public int CellIndex { get { return _cellIndex; } }
        internal string CellName { get { return _cellName; } }
        internal CellScope Scope { get { return _scope; } }
    }

    public class CellEventArgs : EventArgs
    {
        internal CellEventArgs(CellScope scope, int sectionIndex, int cellIndex, string cellName)
        {
            Scope = scope;
            SectionIndex = sectionIndex;
            RowIndex = scope == CellScope.Row ? sectionIndex : -1;
            CellIndex = cellIndex;
            CellName = cellName;
        }

        /// <summary>Row of the cell; -1 for header and footer cells.</summary>
        public int RowIndex { get; private set; }
        public int CellIndex { get; private set; }
        public string CellName { get; private set; }
        public CellScope Scope { get; private set; }
        internal int SectionIndex { get; private set; }
    }

    public class CellMouseEventArgs : CellEventArgs
    {
        internal CellMouseEventArgs(CellScope scope, int sectionIndex, int cellIndex, string cellName, MouseButtons button)
            : base(scope, sectionIndex, cellIndex, cellName)
        {
            Button = button;
        }

        public MouseButtons Button { get; private set; }

        /// <summary>Index of the row (or header/footer section) that was hit.</summary>
        public new int SectionIndex { get { return base.SectionIndex; } }
    }

    public class CellBeginEditEventArgs : CellEventArgs
    {
        internal CellBeginEditEventArgs(int rowIndex, int cellIndex, string cellName) : base(CellScope.Row, rowIndex, cellIndex, cellName) { }
    }

    public class CellEndEditEventArgs : CellEventArgs
    {
        internal CellEndEditEventArgs(int rowIndex, int cellIndex, string cellName) : base(CellScope.Row, rowIndex, cellIndex, cellName) { }
    }

    public class CellEditedFormattedValueChangedEventArgs : CellEventArgs
    {
        internal CellEditedFormattedValueChangedEventArgs(int rowIndex, int cellIndex, string cellName) : base(CellScope.Row, rowIndex, cellIndex, cellName) { }
    }

    public class EditingControlShowingEventArgs : EventArgs
    {
        internal EditingControlShowingEventArgs(Control control) { Control = control; }

        /// <summary>The TextBoxEditingControl or ComboBoxEditingControl now editing the current cell.</summary>
        public Control Control { get; private set; }
    }

    public class RowsAddedEventArgs : EventArgs
    {
        internal RowsAddedEventArgs(int rowIndex) { RowIndex = rowIndex; }
        public int RowIndex { get; private set; }
    }

    /// <summary>Raised before a row is added; Cancel stops the add.</summary>
    public class RowsAddingEventArgs : CancelEventArgs
    {
        internal RowsAddingEventArgs(int rowIndex) { RowIndex = rowIndex; }
        internal int RowIndex { get; private set; }
    }

    /// <summary>The text box the grid shows over a TextBoxCell while it is edited; one instance per grid.</summary>
    public class TextBoxEditingControl : TextBox
    {
        internal GcMultiRow Grid;

        public TextBoxEditingControl() { TabStop = false; BorderStyle = BorderStyle.None; }

        protected override bool IsInputKey(Keys keyData)
        {
            return GcMultiRow.IsEditorInputKey(keyData) || base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (!e.Handled && Grid != null) Grid.OnEditorKeyDown(this, e);
        }
    }

    /// <summary>The combo box the grid shows over a ComboBoxCell while it is edited; one instance per grid.</summary>
    public class ComboBoxEditingControl : ComboBox
    {
        internal GcMultiRow Grid;

        public ComboBoxEditingControl() { TabStop = false; FlatStyle = FlatStyle.Flat; }

        protected override bool IsInputKey(Keys keyData)
        {
            return GcMultiRow.IsEditorInputKey(keyData) || base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (!e.Handled && Grid != null) Grid.OnEditorKeyDown(this, e);
        }
    }
}
