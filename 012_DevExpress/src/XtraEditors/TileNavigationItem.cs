/*
 * Pairs a tile item's view info with a grid column and row, as a plain holder with no logic.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.Utils;
    using DevExpress.XtraEditors.ViewItems;
    using System.Windows.Forms;
    using DevExpress.XtraEditors.ViewInfo;
    public class TileNavigationItem {
        public TileItemViewInfo Item { get; set; }
        public int Column { get; set; }
        public int Row { get; set; }
    }
}
