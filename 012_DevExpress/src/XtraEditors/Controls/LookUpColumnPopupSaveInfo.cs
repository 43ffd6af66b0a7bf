/*
 * Holds a lookup column's width, maximum width and sort order; it can only be created inside this
 * assembly, but all three values can be changed afterward.
 */
#nullable disable
using ColumnSortOrder = DevExpress.Data.ColumnSortOrder;

namespace DevExpress.XtraEditors.Controls {
    #region LookUpColumnPopupSaveInfo
    public class LookUpColumnPopupSaveInfo {
        internal LookUpColumnPopupSaveInfo(int width, int maxWidth, ColumnSortOrder sortOrder) {
            this.Width = width;
            this.MaxWidth = maxWidth;
            this.SortOrder = sortOrder;
        }

        public int Width { get; set; }
        public int MaxWidth { get; set; }
        public ColumnSortOrder SortOrder { get; set; }
    }
    #endregion
}
