/*
 * Paints a dynamic items control. After the base content is drawn, each item in the view info's
 * Items list is painted in list order, background first and then its text within TextBounds using
 * the item's appearance.
 */
namespace DevExpress.XtraEditors.Controls {
    using System.Windows.Forms;
    using DevExpress.Utils;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.Registrator;
    using DevExpress.Data;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.Utils.Drawing;
    using DevExpress.Skins;

    internal class DynamicItemsControlPainter : BaseControlPainter {
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            base.DrawContent(info);
            DrawItems(info);
        }
        protected void DrawItems(ControlGraphicsInfoArgs info) {
            DynamicItemsControlViewInfo vi = (DynamicItemsControlViewInfo)info.ViewInfo;
            foreach(DynamicItemsControlItemInfo item in vi.Items) {
                DrawItem(info, item);
            }
        }
        protected void DrawItem(ControlGraphicsInfoArgs info, DynamicItemsControlItemInfo item) {
            DrawItemBackgound(info, item);
            DrawItemContent(info, item);
        }
        /// <summary>
        /// Relies on Appearance having been set by UpdateAppearance, which the view info runs for
        /// every item when it builds Items.
        /// </summary>
        protected void DrawItemContent(ControlGraphicsInfoArgs info, DynamicItemsControlItemInfo item) {
            item.Appearance.DrawString(info.Cache, item.Text, item.TextBounds);
        }
        /// <summary>
        /// GetBackgroundInfo returns null for Normal items, so those are filled over Bounds through
        /// their appearance. Hot, Selected and Disabled items draw the skin's highlighted-item
        /// element instead.
        /// </summary>
        protected void DrawItemBackgound(ControlGraphicsInfoArgs info, DynamicItemsControlItemInfo item) {
            var backInfo = item.GetBackgroundInfo();
            if(backInfo != null) {
                ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, backInfo);
            } else {
                item.Appearance.FillRectangle(info.Cache, item.Bounds);
            }
        }
    }
}
