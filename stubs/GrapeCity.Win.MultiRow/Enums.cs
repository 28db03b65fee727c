// Stands in for the GrapeCity MultiRow grid library (GrapeCity.Win.MultiRow), which can't be had here:
// the enumerations that 004's templates and screens name. Most only describe looks and are stored.
using System;

namespace GrapeCity.Win.MultiRow
{
    public enum LineStyle { None, Thin, Dotted, Double, Dashed, Single, Medium }
    public enum MultiRowContentAlignment { TopLeft, TopCenter, TopRight, MiddleLeft, MiddleCenter, MiddleRight, BottomLeft, BottomCenter, BottomRight }
    public enum MultiRowTriState { Inherit, True, False }
    public enum GradientStyle { None, Vertical, Horizontal, VerticalCenter, Linear, LinearReverse, Reverse, Gradient, BackwardDiagonal, Auto, Custom, Henkei, RoundedBorder, Side, VerticalCylinder }
    public enum GradientDirection { Forward, Backward, Center, Horizontal, Vertical, Right, Left, BackwardDiagonal, ForwardDiagonal, BACKWARD_DIAGONAL, FORWARD_DIAGONAL, ToTop, ToRight, ToBottom, Down, Edge }
    public enum TextAdjustment { None, MiddleCenter, CenterCenter, MiddleLeft, Stretch, UpperLeft, Near, Enabled, DistributeForces, CharacterBreak, BottomLeft, Bottom }
    public enum LineAdjustment { None, Near, Enabled }
    public enum TextEffect { Normal, Flat }
    public enum MultiRowTextImageRelation { Overlay }
    public enum MultiRowHatchStyle { Inherit = -1, None = 0 }
    public enum ImageCellLayout { None, Zoom, Stretch }
    public enum ConditionalCellStyleOperator { None, Equal, NotEqual, GreaterThan, LessThan }
    public enum ImeSentenceMode { Normal, None, Active, Disable, Disabled, Inherit, PhrasePrediction, PluralClause }
    public enum ResizeMode { None, Horizontal, Both, Disable }
    public enum MultiRowSelectionMode { Default, None, Cell, CellMode, Range }

    /// <summary>Automatic: a click on the header cell sorts the rows by its SortCellName.</summary>
    public enum SortMode { None, Automatic, Manual }

    /// <summary>When a combo box cell draws its drop-down button.</summary>
    public enum CellButtonVisibility { ShowAlways, NotShown, ShowForCurrentCell, ShowForCurrentRow }

    /// <summary>DropDown takes typed text; DropDownList only list items.</summary>
    public enum MultiRowComboBoxStyle { DropDown, DropDownList }

    /// <summary>Where a cell lies: in a row, a column header section or a column footer section.</summary>
    public enum CellScope { Row, ColumnHeader, ColumnFooter }

    /// <summary>Edit: cells are edited; ListBox: whole rows are selected, nothing is edited; Display: no current cell.</summary>
    public enum ViewMode { Edit, ListBox, Display }

    public enum SplitMode { None }

    /// <summary>State of a row; a row in the grid's collection is never Deleted.</summary>
    public enum RowState { Unchanged, Deleted }
}
