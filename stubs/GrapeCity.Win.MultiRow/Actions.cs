// Stands in for the GrapeCity MultiRow grid library (GrapeCity.Win.MultiRow), which can't be had here:
// keyboard actions and the shortcut keys that run them.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace GrapeCity.Win.MultiRow
{
    /// <summary>Something a key runs on a grid.</summary>
    public interface IAction
    {
        bool CanExecute(GcMultiRow target);
        string DisplayName { get; }
        void Execute(GcMultiRow target);
    }

    /// <summary>The keys the grid takes for itself, in the grid and in its editing controls.</summary>
    public class ShortcutKeyManager
    {
        private readonly Dictionary<Keys, IAction> _actions = new Dictionary<Keys, IAction>();

        internal ShortcutKeyManager()
        {
            _actions[Keys.Tab] = new GridAction("MoveToNextCellOrControl", g => g.MoveToNextCellOrLeave(true));
            _actions[Keys.Tab | Keys.Shift] = new GridAction("MoveToPreviousCellOrControl", g => g.MoveToNextCellOrLeave(false));
        }

        public void Register(IAction action, Keys keys) { _actions[keys] = action; }
        public void Unregister(Keys keys) { _actions.Remove(keys); }

        internal IAction Find(Keys keys)
        {
            IAction a;
            return _actions.TryGetValue(keys, out a) ? a : null;
        }
    }

    internal sealed class GridAction : IAction
    {
        private readonly Action<GcMultiRow> _execute;
        private readonly Func<GcMultiRow, bool> _canExecute;

        public GridAction(string name, Action<GcMultiRow> execute, Func<GcMultiRow, bool> canExecute = null)
        {
            DisplayName = name;
            _execute = execute;
            _canExecute = canExecute;
        }

        public string DisplayName { get; private set; }
        public bool CanExecute(GcMultiRow target) { return target != null && (_canExecute == null || _canExecute(target)); }
        public void Execute(GcMultiRow target) { if (CanExecute(target)) _execute(target); }
    }

    /// <summary>Moves of the current cell, in tab order, over visible, selectable tab-stop cells.</summary>
    public static class SelectionActions
    {
        public static IAction MoveToNextCell { get { return new GridAction("MoveToNextCell", g => g.MoveCell(+1)); } }
        public static IAction MoveToPreviousCell { get { return new GridAction("MoveToPreviousCell", g => g.MoveCell(-1)); } }
        public static IAction MoveToFirstCellInRow { get { return new GridAction("MoveToFirstCellInRow", g => g.MoveToFirstCellInRow()); } }
        public static IAction MoveToNextRow { get { return new GridAction("MoveToNextRow", g => g.MoveRow(+1)); } }
        public static IAction MoveToPreviousRow { get { return new GridAction("MoveToPreviousRow", g => g.MoveRow(-1)); } }
        public static IAction MoveToFirstRow { get { return new GridAction("MoveToFirstRow", g => g.MoveToRow(g.FirstNavigableRow(0, +1))); } }
        public static IAction MoveToFirstCell { get { return new GridAction("MoveToFirstCell", g => g.MoveToFirstCell()); } }
    }

    /// <summary>Clipboard and row deletion on the current cell and the selected rows.</summary>
    public static class EditingActions
    {
        public static IAction DeleteSelectedRows
        {
            get
            {
                return new GridAction("DeleteSelectedRows", g => g.DeleteSelectedRows(),
                    g => g.AllowUserToDeleteRows && !g.ReadOnly && g.SelectedRows.Count > 0);
            }
        }

        public static IAction Copy { get { return new GridAction("Copy", g => g.ClipboardCopy(false)); } }
        public static IAction Cut { get { return new GridAction("Cut", g => g.ClipboardCopy(true)); } }
        public static IAction Paste { get { return new GridAction("Paste", g => g.ClipboardPaste()); } }
    }

    public static class ComponentActions
    {
        /// <summary>Ends editing and moves the focus to the control after the grid.</summary>
        public static IAction SelectNextControl { get { return new GridAction("SelectNextControl", g => g.SelectNextControlFromGrid(true)); } }
    }
}
