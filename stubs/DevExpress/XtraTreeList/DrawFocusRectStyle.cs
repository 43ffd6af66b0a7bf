// Stand-in for the DevExpress library: DevExpress.XtraTreeList.DrawFocusRectStyle.
namespace DevExpress.XtraTreeList
{
    public enum DrawFocusRectStyle { None, RowFocus, CellFocus, RowFullFocus }
}
