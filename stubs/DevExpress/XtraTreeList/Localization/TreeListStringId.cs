// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Localization.TreeListStringId.
namespace DevExpress.XtraTreeList.Localization
{
    public enum TreeListStringId { MenuColumnSortAscending, MenuColumnSortDescending, MenuColumnBestFit, MenuColumnBestFitAllColumns, MenuColumnShowAllColumns }
}
