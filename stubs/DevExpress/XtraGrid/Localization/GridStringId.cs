// Stand-in for the DevExpress library: DevExpress.XtraGrid.Localization.GridStringId.
namespace DevExpress.XtraGrid.Localization
{
    /// <summary>Ids of the grid's menu items (the Tag of a column menu item).</summary>
    public enum GridStringId
    {
        MenuColumnSortAscending = 30, MenuColumnSortDescending = 31, MenuColumnClearSorting = 32, MenuColumnGroup,
        MenuColumnUnGroup, MenuColumnColumnCustomization, MenuColumnBestFit, MenuColumnFilterEditor,
        MenuColumnFindFilterShow, MenuColumnFindFilterHide, MenuColumnAutoFilterRowShow, MenuColumnAutoFilterRowHide,
        MenuGroupPanelShow, MenuGroupPanelHide, MenuColumnRemoveColumn, MenuColumnShowColumn, MenuColumnGroupBox,
        GridGroupPanelText, MenuColumnBestFitAllColumns, MenuColumnFormatCondition,
        FindPanelClearButtonToolTip_SearchClear, MenuColumnClearFilter, MenuColumnSortGroup, PopupFilterClear,
        PopupFilterCustom, PopupFilterEmpty, PopupFilterNonEmpty, MenuFooterAverage, MenuFooterCount, MenuFooterMax,
        MenuFooterMin, MenuColumnClearAllSorting, MenuColumnFilter, MenuColumnBestFitColumn, MenuColumnSort,
        MenuColumnColumnEdit, MenuColumnGroupByThisColumn, MenuColumnUnGroupThisColumn, MenuColumnHide,
        MenuConditionFilter, MenuColumnFilterPopup, MenuColumnFindFilter, MenuColumnShowCustomizationForm,
        MenuFooterSumCustomization, MenuColumnShowGroupedColumns, MenuColumnIncludeAllGroupSummary
    }
}
