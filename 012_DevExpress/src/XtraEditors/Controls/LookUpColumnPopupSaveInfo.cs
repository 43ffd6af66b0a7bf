#nullable disable
using DevExpress.Utils.Design;
using LookUpInfo = DevExpress.XtraEditors.Repository.LookUpInfo;
using ColumnSortOrder = DevExpress.Data.ColumnSortOrder;
using DevExpress.Utils.Serializing;

namespace DevExpress.XtraEditors.Controls {
    using Utils.Serializing.Helpers;
    #region LookUpColumnPopupSaveInfo
    /// <summary>
    /// Keeps one column's width, maximum width and sort order. The constructor is internal, so only
    /// this assembly creates instances.
    /// </summary>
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
