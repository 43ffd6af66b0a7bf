/*
 * Extends the list box painters for checked and image list boxes. Each item is first drawn by the
 * base painter, then the check mark or image is drawn on top, except in template mode. The checked
 * list also gets a skin item painter that computes its text rectangle from the skin element's
 * content margins.
 */
using DevExpress.Utils.Drawing.Helpers;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Paint;
namespace DevExpress.XtraEditors.Drawing {
    public class PainterCheckedListBox : BaseListBoxPainter {
        /// <summary>
        /// The check mark is painted after the base item so it sits over the background, using the
        /// item's appearance from the event args.
        /// </summary>
        protected override void DrawItemCore(ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo, ListBoxDrawItemEventArgs e) {
            base.DrawItemCore(info, itemInfo, e);
            if(e.ViewInfo.IsTemplateMode)
                return;
            CheckedListBoxViewInfo owner = (CheckedListBoxViewInfo)info.ViewInfo;
            CheckedListBoxViewInfo.CheckedItemInfo mItemInfo = (CheckedListBoxViewInfo.CheckedItemInfo)itemInfo;
            mItemInfo.CheckViewInfo.Paint(owner.CheckMarkPainter, info.Cache, (e as ListBoxDrawItemEventArgs).Appearance);
        }
    }
    /// <summary>
    /// Keeps the parent's margin-based text rectangle: X shifts by the left margin and the width
    /// shrinks by left plus right.
    /// </summary>
    public class CheckedListBoxSkinItemPainter : ListBoxSkinItemPainter {
        protected override Rectangle CalcItemTextRectangle(ListBoxItemObjectInfoArgs e) {
            SkinPaddingEdges edges = GetSkinItemPadding(e.ViewInfo, false);
            Rectangle rect = e.TextRect;
            return new Rectangle(rect.X + edges.Left, rect.Y, rect.Width - edges.Width, rect.Height);
        }
    }
    public class PainterImageListBox : BaseListBoxPainter {
        /// <summary>
        /// The image rectangle moves right by the left skin padding only when the skin's advanced
        /// mode is on. An image from GetImage takes priority; it is drawn dimmed when the control
        /// state is Disabled and then passed to DestroyImageListImage. Otherwise a valid ImageIndex
        /// is drawn from the image list with the item painter's SVG palette for the item state.
        /// </summary>
        protected override void DrawItemCore(ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo, ListBoxDrawItemEventArgs e) {
            base.DrawItemCore(info, itemInfo, e);
            if(e.ViewInfo.IsTemplateMode)
                return;
            ImageListBoxViewInfo owner = info.ViewInfo as ImageListBoxViewInfo;
            ImageListBoxViewInfo.ImageItemInfo item = (ImageListBoxViewInfo.ImageItemInfo)itemInfo;
            Rectangle rect = item.ImageRect;
            BaseListBoxItemPainter itemPainter = owner.ListBoxItemPainter;
            rect.X += itemPainter.GetSkinItemPadding(owner, true).Left;
            Image image = GetImage(info, item);
            if(image != null) {
                info.Cache.DrawImage(image, rect, new Rectangle(Point.Empty, image.Size), (owner.State & ObjectState.Disabled) == 0);
                ImageCollection.DestroyImageListImage(image);
            }
            else if(item.ImageIndex != -1) {
                var svgPalette = itemPainter.GetSvgPalette(owner, itemInfo.GetItemObjectState());
                info.Cache.Paint.DrawImage(info.Cache, owner.ImageList, item.ImageIndex, rect, null, svgPalette);
            }
        }
        /// <summary>
        /// An item whose ImageOptions has an image gets the skin image for its state. Otherwise the
        /// image comes from the owning ImageListBoxControl by item index, and null is returned when
        /// there is no such control.
        /// </summary>
        Image GetImage(ControlGraphicsInfoArgs info, ImageListBoxViewInfo.ImageItemInfo itemInfo) {
            ImageListBoxViewInfo view = info.ViewInfo as ImageListBoxViewInfo;
            if(itemInfo.ImageOptions != null && itemInfo.ImageOptions.HasImage)
                return itemInfo.ImageOptions.GetSkinImage(view.LookAndFeel, itemInfo.GetItemObjectState());
            if((itemInfo.ListBoxControl as ImageListBoxControl) == null) return null;
            return (itemInfo.ListBoxControl as ImageListBoxControl).GetItemImage(itemInfo.Index);
        }
    }
}
