/*
 * Shows a checked list of filter values that can draw a per-value image beside the text and can
 * hide items, both depending on the type of DataItemsLookup. With an image lookup that has images,
 * the view info widens columns, raises item height and splits each text rectangle into image and
 * text areas. The painter then draws the image over the base item. With an enum lookup,
 * visibility, visible count and visible index are delegated to it; otherwise every item is visible
 * at its own index.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Controls;
using System.ComponentModel;
using DevExpress.XtraEditors.Behaviors;
using DevExpress.Utils.Drawing;
using DevExpress.Utils;
namespace DevExpress.XtraEditors.Filtering.Controls {
    [ToolboxItem(false)]
    public class FilterValuesControl : CheckedListBoxControl {
        /// <summary>
        /// Runs once for the type: it suppresses the generic checked-list scroll annotation source
        /// for this class and registers the one specific to it.
        /// </summary>
        static FilterValuesControl() {
            ScrollAnnotationsBehaviorSourceForCheckedListBox.Suppress(typeof(FilterValuesControl));
            ScrollAnnotationsBehaviorSourceForFilterValuesControl.Register();
        }
        protected internal bool HasDataImages { get { return DataItemsLookup is IExcelFilterDataImagesLookup imageLookup && imageLookup.HasImages; } }
        protected internal virtual Size GetDataImagesLookupImageSize(out HorzAlignment alignment) {
            alignment = HorzAlignment.Default;
            if (!(DataItemsLookup is IExcelFilterDataImagesLookup { HasImages: true } imageLookup))
                return Size.Empty;
            return imageLookup.GetImageSize(out alignment);
        }
        /// <summary>
        /// Reads the value from the data source in bound mode, or from the item otherwise. It asks
        /// the lookup for the image with the SVG palette for the item state. The palette is null
        /// before the view info exists, and the result is null without an image lookup that has
        /// images.
        /// </summary>
        protected internal virtual Image GetDataImagesLookupImage(int index, ObjectState state) {
            var lookup = DataItemsLookup as IExcelFilterDataImagesLookup;
            var palette = ViewInfo != null ? ViewInfo.ListBoxItemPainter.GetSvgPalette(ViewInfo, state) : null;
            object value = IsBoundMode ? GetDataSourceValue(index) : GetItemValueCore(index);
            if (lookup is not { HasImages: true })
                return null;
            return lookup.GetImage(value, palette);
        }
        protected sealed override ViewInfo.BaseStyleControlViewInfo CreateViewInfo() {
            return new FilterValuesControlViewInfo(this);
        }
        protected sealed override BaseControlPainter CreatePainter() {
            return new FilterValuesControlPainter();
        }
        /// <summary>
        /// Without an enum lookup, all ItemCount items count as visible; otherwise the lookup
        /// derives the count from ItemCount.
        /// </summary>
        protected internal sealed override int GetVisibleItemsCount() {
            if (!(DataItemsLookup is IExcelFilterEnumDataItemsLookup { } itemsLookup)) 
                return ItemCount;
            return itemsLookup.GetVisibleItemsCount(ItemCount);
        }
        protected internal sealed override int GetVisibleIndex(int itemIndex) {
            if (!(DataItemsLookup is IExcelFilterEnumDataItemsLookup { } itemsLookup))
                return itemIndex;
            return itemsLookup.GetVisibleIndex(itemIndex);
        }
        protected internal sealed override bool GetItemVisibleCore(int itemIndex) {
            if (!(DataItemsLookup is IExcelFilterEnumDataItemsLookup { } itemsLookup))
                return true;
            return itemsLookup.GetVisible(itemIndex);
        }
        private sealed class FilterValuesControlViewInfo : CheckedListBoxViewInfo {
            public FilterValuesControlViewInfo(FilterValuesControl listBox) : base(listBox) { }
            FilterValuesControl OwnerControl {
                get { return base.OwnerControl as FilterValuesControl; }
            }
            private Size GetDataImagesSize() {
                HorzAlignment a;
                return OwnerControl.GetDataImagesLookupImageSize(out a);
            }
            public override int CalcBestColumnWidth() {
                return GetBestColumnWidthWithDataImages(base.CalcBestColumnWidth());
            }
            public override int CalcBestColumnWidth(int maxItemCount) {
                return GetBestColumnWidthWithDataImages(base.CalcBestColumnWidth(maxItemCount));
            }
            /// <summary>
            /// Adds room for images only when they exist: base 80, image 16 and skin indent 4 give
            /// 100.
            /// </summary>
            int GetBestColumnWidthWithDataImages(int width) {
                if (OwnerControl.HasDataImages) {
                    width += GetDataImagesSize().Width + GetCheckMarkSkinIndent(CheckMarkIndent);
                }
                return width;
            }
            /// <summary>
            /// Item height has to fit the taller of the base service elements and the data image.
            /// </summary>
            protected override int CalcItemServiceElementsHeight() {
                if (OwnerControl.HasDataImages) {
                    return Math.Max(base.CalcItemServiceElementsHeight(), GetDataImagesSize().Height);
                }
                return base.CalcItemServiceElementsHeight();
            }
            protected override BaseListBoxViewInfo.ItemInfo CreateItemInfo(Rectangle bounds, object item, string text, int index) {
                // Item info is built with bounds offset by FullMarkWidth, then Bounds is reset to
                // the raw rectangle. Index -1 gets Unchecked and enabled without querying the
                // owner, and it gets no image area.
                var ii = new CheckedValueItemInfo(OwnerControl, base.OffsetBounds(bounds, FullMarkWidth), item, text, index,
                    index == -1 ? CheckState.Unchecked : OwnerControl.GetItemCheckState(index), 
                    index == -1 || OwnerControl.GetItemEnabledCore(index), 
                    OwnerControl.CheckStyle, OwnerControl.PictureChecked, OwnerControl.PictureUnchecked, OwnerControl.PictureGrayed);
                ii.Bounds = bounds;
                if (index != -1 && OwnerControl.HasDataImages) {
                    UpdateDataImageBounds(ii, CheckMarkIndent, OwnerControl.IsRightToLeft);
                }
                UpdateCheckMarkBounds(ii.CheckArgs, bounds);
                return ii;
            }
            /// <summary>
            /// Reserves a slot of image width plus skin indent at the near edge, or the far edge
            /// for HorzAlignment.Far, mirrored under right-to-left. The image goes to the slot's
            /// inner side, and the text shrinks to the rest, aligned the other way. Example,
            /// left-to-right: text 200 wide, image 16, indent 4 and text indent 3 give a 20-wide
            /// left slot, the image in its right 16 pixels, and 177-wide text. An empty image size
            /// changes nothing.
            /// </summary>
            private void UpdateDataImageBounds(CheckedValueItemInfo itemInfo, int indent, bool isRTL) {
                HorzAlignment iA;
                Size s = OwnerControl.GetDataImagesLookupImageSize(out iA);
                if (!s.IsEmpty) {
                    var sIR = new Size(s.Width + GetCheckMarkSkinIndent(indent), s.Height);
                    var sTR = new Size(itemInfo.TextRect.Width - sIR.Width - GetCheckMarkSkinToTextIndent(0), itemInfo.TextRect.Height);
                    ContentAlignment valA = isRTL ? ContentAlignment.MiddleRight : ContentAlignment.MiddleLeft;
                    ContentAlignment valR = isRTL ? ContentAlignment.MiddleLeft : ContentAlignment.MiddleRight;
                    if (iA == HorzAlignment.Far) {
                        valA = isRTL ? ContentAlignment.MiddleLeft : ContentAlignment.MiddleRight;
                        valR = isRTL ? ContentAlignment.MiddleRight : ContentAlignment.MiddleLeft;
                    }
                    itemInfo.DataImageRect = PlacementHelper.Arrange(sIR, itemInfo.TextRect, valA);
                    itemInfo.DataImageRect = PlacementHelper.Arrange(s, itemInfo.DataImageRect, valR);
                    itemInfo.TextRect = PlacementHelper.Arrange(sTR, itemInfo.TextRect, valR);
                }
            }
            public class CheckedValueItemInfo : CheckedItemInfo{
                /// <summary>
                /// Stays empty unless UpdateDataImageBounds placed an image, and the painter skips
                /// empty rectangles.
                /// </summary>
                protected internal Rectangle DataImageRect;
                public CheckedValueItemInfo(BaseListBoxControl ownerControl, Rectangle rect, object item, string text, int 
                    index, CheckState checkState, bool enabled, CheckStyles checkStyle, Image pictureChecked, 
                    Image pictureUnchecked, Image pictureGrayed) : base(ownerControl, rect, item, text, index, checkState,
                    enabled, checkStyle, pictureChecked, pictureUnchecked, pictureGrayed){
                    
                }
            }
        }
        private sealed class FilterValuesControlPainter : PainterCheckedListBox {
            protected override void DrawItemCore(ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo, ListBoxDrawItemEventArgs e) {
                base.DrawItemCore(info, itemInfo, e);
                // The cast relies on FilterValuesControlViewInfo.CreateItemInfo producing
                // CheckedValueItemInfo.
                var ii = (FilterValuesControl.FilterValuesControlViewInfo.CheckedValueItemInfo)itemInfo;
                if (!ii.DataImageRect.IsEmpty) {
                    DrawDataImage(info, ii);
                }
            }
            void DrawDataImage(ControlGraphicsInfoArgs info, FilterValuesControl.FilterValuesControlViewInfo.CheckedValueItemInfo itemInfo) {
                var image = ((FilterValuesControl)itemInfo.ListBoxControl).GetDataImagesLookupImage(itemInfo.Index, itemInfo.GetItemObjectState());
                if (image != null) {
                    info.Cache.DrawImage(image, itemInfo.DataImageRect, new Rectangle(Point.Empty, image.Size), itemInfo.Enabled);
                }
                // Each fetched image is handed to DestroyImageListImage after drawing, whether or
                // not it was drawn.
                ImageCollection.DestroyImageListImage(image);
            }
        }
    }
}
