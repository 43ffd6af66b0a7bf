/*
 * Paints hierarchy combo box rows. Both the skinned and the plain item painter draw the row as
 * usual and then overlay an open/close button when the row has one. The info args hold one lazily
 * created button args object, which AssignFromItemInfo refills from each HierarchyItemInfo with
 * its bounds, expanded state and direction. ItemPaintHelper sets the button's state, lends it the
 * current GraphicsCache for the draw call and hands it to the view info's button painter.
 */
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors {
    class HierarchyListBoxItemObjectInfoArgs : ListBoxItemObjectInfoArgs {
        public HierarchyListBoxItemObjectInfoArgs(BaseListBoxViewInfo viewInfo, GraphicsCache cache, Rectangle bounds)
            : base(viewInfo, cache, bounds) {

        }
        public HierarchyListBoxViewInfo ViewInfo { get { return base.ViewInfo as HierarchyListBoxViewInfo; } }
        OpenCloseButtonInfoArgs buttonArgs;
        public OpenCloseButtonInfoArgs ButtonArgs {
            get {
                // Created once and reused for every row; its null owner and empty bounds are
                // overwritten by AssignFromItemInfo before drawing.
                if(buttonArgs == null) buttonArgs = new OpenCloseButtonInfoArgs(null, Rectangle.Empty, false, PaintAppearance, ObjectState.Normal);
                return buttonArgs;
            }
        }

        public override void AssignFromItemInfo(BaseListBoxViewInfo.ItemInfo item) {
            base.AssignFromItemInfo(item);
            HierarchyItemInfo itemInfo = item as HierarchyItemInfo;
            ButtonArgs.Bounds = itemInfo.ButtonRect;
            ButtonArgs.Opened = itemInfo.Item.Expanded;
            ButtonArgs.RightToLeft = itemInfo.ListBoxControl.IsRightToLeft;
        }
    }
    class HierarchyComboBoxSkinItemPainter : DevExpress.XtraEditors.Popup.ComboBoxSkinItemPainter {
        public override void DrawObject(ObjectInfoArgs e) {
            base.DrawObject(e);
            HierarchyListBoxItemObjectInfoArgs info = e as HierarchyListBoxItemObjectInfoArgs;
            // Empty bounds come from CalcButtonRect for items without children, so those rows get
            // no button.
            if(!info.ButtonArgs.Bounds.IsEmpty) ItemPaintHelper.DrawButton(info);
        }
    }
    class HierarchyComboBoxItemPainter : DevExpress.XtraEditors.Popup.ComboBoxItemPainter {
        public override void DrawObject(ObjectInfoArgs e) {
            base.DrawObject(e);
            HierarchyListBoxItemObjectInfoArgs info = e as HierarchyListBoxItemObjectInfoArgs;
            if(!info.ButtonArgs.Bounds.IsEmpty) ItemPaintHelper.DrawButton(info);
        }
    }
    static class ItemPaintHelper {
        public static void DrawButton(HierarchyListBoxItemObjectInfoArgs e) {
            UpdateButtonState(e);
            e.ButtonArgs.Cache = e.Cache;
            e.ViewInfo.ItemButtonPainter.DrawObject(e.ButtonArgs);
            // Cleared so the shared button args keep no cache beyond this draw.
            e.ButtonArgs.Cache = null;
        }
        static void UpdateButtonState(HierarchyListBoxItemObjectInfoArgs e) {
            // DrawItemState is a flags value, so combined states such as Selected|Focus are not
            // equal to Selected and draw as Normal.
            e.ButtonArgs.State = e.ItemState == System.Windows.Forms.DrawItemState.Selected ? ObjectState.Selected : ObjectState.Normal;
        }
    }
}
