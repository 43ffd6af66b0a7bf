// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsView.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// These are plain auto-properties, so setting one raises no change notice here, unlike
    /// DevExpress, where changing a view option makes the view update its layout at once.
    /// </summary>
    public class GridOptionsView : DevExpress.XtraGrid.Views.Base.ColumnViewOptionsView
    {
        public bool ShowGroupExpandCollapseButtons { get; set; } = true;
        public bool ShowGroupPanel { get; set; } = true;
        public bool ShowGroupedColumns { get; set; }
        public bool AllowHtmlDrawHeaders { get; set; }
        public bool RowAutoHeight { get; set; }
        /// <summary>Drawing settings the stand-in keeps but does not draw.</summary>
        public DevExpress.Utils.DefaultBoolean ShowHorizontalLines { get; set; }
        public DevExpress.Utils.DefaultBoolean ShowVerticalLines { get; set; }
        public DevExpress.XtraEditors.FilterCriteriaDisplayStyle FilterCriteriaDisplayStyle { get; set; }
        public GroupDrawMode GroupDrawMode { get; set; }
        public DevExpress.Utils.DefaultBoolean ColumnHeaderAutoHeight { get; set; }
        public bool ShowAutoFilterRow { get; set; }
        public bool ShowFooter { get; set; }
        public bool ShowPreview { get; set; }
        public bool AutoCalcPreviewLineCount { get; set; }
        public bool ColumnAutoWidth { get; set; } = true;
        public GroupFooterShowMode GroupFooterShowMode { get; set; } = GroupFooterShowMode.VisibleIfExpanded;
        public bool UseParentAutoScaleFactor { get; set; }
        public NewItemRowPosition NewItemRowPosition { get; set; } = NewItemRowPosition.None;
        public bool ShowViewCaption { get; set; }
        public bool ShowColumnHeaders { get; set; } = true;
        public bool ShowIndicator { get; set; } = true;
        /// <summary>Merging of equal neighbouring cells is drawing, which the stand-in leaves out; the setting is kept.</summary>
        public bool AllowCellMerge { get; set; }
    }
}
