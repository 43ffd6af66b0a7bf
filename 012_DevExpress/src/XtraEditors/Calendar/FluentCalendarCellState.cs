/*
 * Lists eight calendar cell states, numbered from Normal at zero to Disabled at seven.
 */
namespace DevExpress.XtraEditors.Calendar {
    public enum FluentCalendarCellState { Normal, Highlighted, Pressed, Selected, SelectedHighlighted, SelectedPressed, Inactive, Disabled };
}
