/*
 * Implements a checked list box for user-defined filter items. It always toggles on click, draws
 * ExcelFilterItem text, and shows a border only while its vertical scrollbar is visible. Its view
 * info creates FilterItemInfo objects. For items whose criteria is a registered custom function,
 * it adds that function's image and shrinks the text area to make room. HTML images come from the
 * item itself first, then from an IDisplayTextService found through the control's Tag. The painter
 * draws the standard item and then the extra image.
 */
using System;
using System.ComponentModel;
using DevExpress.Data.Filtering;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Printing.Native;
using DevExpress.Utils.Internal;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using System.Windows.Forms;
using DevExpress.Accessibility;
using System.Drawing;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Svg;

namespace DevExpress.XtraEditors.Filtering.Controls {
    [ToolboxItem(false)]
    public sealed class UserDefinedList : CheckedListBoxControl {
        /// <summary>
        /// Clicking always toggles the check, and the setter ignores any value.
        /// </summary>
        protected sealed override bool CheckOnClickCore { get { return true; } set { } }
        /// <summary>
        /// ExcelFilterItem entries supply their own draw text. Any other item uses the base text.
        /// </summary>
        protected internal sealed override string GetDrawItemText(int index) {
            ExcelFilterItem excelItem = GetItem(index) as ExcelFilterItem;
            if(excelItem == null)
                return base.GetDrawItemText(index);
            return excelItem.GetDrawText();
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public sealed override BorderStyles BorderStyle { 
            get { return IsVScrollVisible ? BorderStyles.Default : BorderStyles.NoBorder; } 
            set { } 
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool IsVScrollVisible { get; internal set; }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public void UpdateVScrollVisible() {
            IsVScrollVisible = CalcBestSize().Height > Height;
        }
        protected sealed override BaseStyleControlViewInfo CreateViewInfo() { return new UserDefinedListViewInfo(this); }
        protected override DevExpress.XtraEditors.Drawing.BaseControlPainter CreatePainter() {
            return new UserDefinedListPainter();
        }
        sealed class UserDefinedListViewInfo : CheckedListBoxViewInfo {
            public UserDefinedListViewInfo(UserDefinedList listBox) : base(listBox) { }
            protected sealed override ListBoxItemObjectInfoArgs CreateListBoxItemInfoArgs() {
                return new ExcelFilterItemInfoArgs(this);
            }
            /// <summary>
            /// Index -1 yields an unchecked, enabled item. The FilterItemInfo is built with bounds
            /// offset by the check-mark width, then its Bounds are reset to the full row.
            /// </summary>
            protected override ItemInfo CreateItemInfo(Rectangle bounds, object item, string text, int index) {
                FilterItemInfo itemInfo = new FilterItemInfo(OwnerControl, OffsetBounds(bounds, FullMarkWidth), item, text,
                    index, index == -1 ? CheckState.Unchecked : OwnerControl.GetItemCheckState(index), index == -1 || OwnerControl.GetItemEnabledCore(index),
                    OwnerControl.CheckStyle, OwnerControl.PictureChecked, OwnerControl.PictureUnchecked, OwnerControl.PictureGrayed);
                itemInfo.Bounds = bounds;
                IUserDefinedFilterItem userDefinedItem = item as IUserDefinedFilterItem;
                // Only real items (index not -1) whose criteria resolve to a registered custom
                // function get an image.
                if (index != -1 && userDefinedItem != null) {
                    ICustomFunctionOperator @operator;
                    if (IsCustomFunctonOperator(userDefinedItem, out @operator))
                        UpdateCustomFunctionImage(itemInfo, @operator);
                }
                UpdateCheckMarkBounds(itemInfo.CheckArgs, bounds);
                return itemInfo;
            }
            void UpdateCustomFunctionImage(FilterItemInfo itemInfo, ICustomFunctionOperator @operator) {
                object image;
                if (FilterControlHelpers.TryGetFunctionImage(@operator.Name, out image))
                    UpdateImageBounds(itemInfo, image, CheckMarkIndent, OwnerControl.IsRightToLeft);
            }
            /// <summary>
            /// The image area is the image width plus a check-mark indent, and the text loses that
            /// width plus a text indent. For a 16-wide image, an indent of 4 and a text indent of
            /// 3, a 100-wide text rectangle keeps 77. In left-to-right layout, the image area is
            /// aligned middle-left, and the image and text are aligned middle-right. Right-to-left
            /// mirrors both alignments.
            /// </summary>
            void UpdateImageBounds(FilterItemInfo itemInfo, object image, int indent, bool isRTL) {
                Size currImageSize = itemInfo.UpdateImage(image);
                if (!currImageSize.IsEmpty) {
                    Size newRectSize = new Size(currImageSize.Width + GetCheckMarkSkinIndent(indent), currImageSize.Height);
                    Size textRectNewSize = new Size(itemInfo.TextRect.Width - newRectSize.Width - GetCheckMarkSkinToTextIndent(0), itemInfo.TextRect.Height);
                    var markAlign = isRTL ? ContentAlignment.MiddleRight : ContentAlignment.MiddleLeft;
                    var imageAlign = isRTL ? ContentAlignment.MiddleLeft : ContentAlignment.MiddleRight;
                    itemInfo.ImageRect = PlacementHelper.Arrange(newRectSize, itemInfo.TextRect, markAlign);
                    itemInfo.ImageRect = PlacementHelper.Arrange(currImageSize, itemInfo.ImageRect, imageAlign);
                    itemInfo.TextRect = PlacementHelper.Arrange(textRectNewSize, itemInfo.TextRect, imageAlign);
                }
            }
            /// <summary>
            /// Matches a FunctionOperator of Custom type with exactly two operands whose first is
            /// an OperandValue. That value, cast to string, is looked up as a custom function name.
            /// The result is true only when the lookup returns a function.
            /// </summary>
            static bool IsCustomFunctonOperator(IUserDefinedFilterItem fillterItem, out ICustomFunctionOperator @operator) {
                FunctionOperator functionOperator;
                if (fillterItem.Criteria.Is(out functionOperator) && IsCustomFunction(functionOperator))
                    @operator = CriteriaOperator.GetCustomFunction((string)((OperandValue)functionOperator.Operands[0]).Value);
                else
                    @operator = null;
                return @operator != null;
            }
            static bool IsCustomFunction(FunctionOperator @operator) {
                return @operator.OperatorType == FunctionOperatorType.Custom && @operator.Operands.Count == 2 &&
                    @operator.Operands[0] is OperandValue;
            }
            /// <summary>
            /// Uses the IDisplayTextService from the control's Tag when the Tag is an
            /// IServiceProvider. A service result that is not an ImageCollection becomes null
            /// rather than falling back to the base images.
            /// </summary>
            protected sealed override object GetHtmlImages() {
                IDisplayTextService dispayTextService = GetDisplayTextService(OwnerControl.Tag as IServiceProvider);
                if (dispayTextService != null)
                    return dispayTextService.GetHtmlImages() as ImageCollection;
                return base.GetHtmlImages();
            }
            /// <summary>
            /// An image from the current item's own HTML images takes precedence, and the base
            /// lookup is used only when that yields null.
            /// </summary>
            protected sealed override Image GetHtmlImage(string id, object images, DevExpress.Utils.Design.ISvgPaletteProvider palette = null) {
                return GetItemHtmlImage(id) ?? base.GetHtmlImage(id, images, palette);
            }
            Image GetItemHtmlImage(string id) {
                ExcelFilterItemInfoArgs excelInfoArgs = ListBoxItemInfoArgs as ExcelFilterItemInfoArgs;
                if (excelInfoArgs == null)
                    return null;
                return base.GetHtmlImage(id, excelInfoArgs.GetHtmlImages(), null);
            }
            IDisplayTextService GetDisplayTextService(IServiceProvider serviceProvider) {
                if (serviceProvider == null)
                    return null;
                return serviceProvider.GetService(typeof(IDisplayTextService)) as IDisplayTextService;
            }
            sealed class ExcelFilterItemInfoArgs : ListBoxItemObjectInfoArgs {
                internal ExcelFilterItem filterItem;
                public ExcelFilterItemInfoArgs(BaseListBoxViewInfo viewInfo) : base(viewInfo, null, Rectangle.Empty) { }
                /// <summary>
                /// HTML drawing is enabled per item, only when the assigned item is an
                /// ExcelFilterItem that reports IsHtmlDraw.
                /// </summary>
                protected internal sealed override bool IsHtmlDrawText { get { return filterItem != null && filterItem.IsHtmlDraw; } }
                internal object GetHtmlImages() {
                    if (filterItem == null)
                        return null;
                    return filterItem.GetHtmlImages();
                }
                /// <summary>
                /// The filter item is captured before the base assignment runs, so IsHtmlDrawText
                /// and GetHtmlImages already see the new item during that call.
                /// </summary>
                public sealed override void AssignFromItemInfo(BaseListBoxViewInfo.ItemInfo item) {
                    filterItem = item.Item as ExcelFilterItem;
                    base.AssignFromItemInfo(item);
                }
            }
            internal sealed class FilterItemInfo : CheckedListBoxViewInfo.CheckedItemInfo {
                ImageOptions imageOptionsCore;
                internal Rectangle ImageRect;
                public FilterItemInfo(BaseListBoxControl ownerControl, Rectangle rect, object item, string text, int index, CheckState checkState, bool enabled, CheckStyles checkStyle, Image pictureChecked, Image pictureUnchecked, Image pictureGrayed)
                    : base(ownerControl, rect, item, text, index, checkState, enabled, checkStyle, pictureChecked, pictureUnchecked, pictureGrayed) {
                }
                public ImageOptions ImageOptions {
                    get {
                        // The options object is created on first access. HasImage reads the field
                        // directly so that checking for an image does not create it.
                        return imageOptionsCore ?? (imageOptionsCore = new ImageOptions());
                    }
                }
                public bool HasImage {
                    get {
                        return imageOptionsCore != null && imageOptionsCore.HasImage;
                    }
                }
                /// <summary>
                /// An image is assigned only if none is set yet. An Image, an SvgImage (sized
                /// 16x16) or a string image id is accepted. The return value is the resulting image
                /// size, or Size.Empty when nothing was assigned, which stops UpdateImageBounds
                /// from changing the layout.
                /// </summary>
                internal Size UpdateImage(object image) {
                    if (imageOptionsCore == null || !imageOptionsCore.HasImage) {
                        if (image is Image)
                            ImageOptions.Image = (Image)image;
                        if (image is SvgImage) {
                            ImageOptions.SvgImage = (SvgImage)image;
                            ImageOptions.SvgImageSize = new Size(16, 16);
                        }
                        if (image is string)
                            AssignImageUriImage((string)image);
                    }
                    return !HasImage ? Size.Empty : ImageOptions.GetImageSize();
                }
                /// <summary>
                /// The checks run in order, so a large image replaces a small one. An SVG image is
                /// set alongside them when the URI has one and its bitmap is not null.
                /// </summary>
                void AssignImageUriImage(string imageId) {
                    if (string.IsNullOrEmpty(imageId))
                        return;
                    DxImageUri uri = new DxImageUri(imageId);
                    if (uri.HasImage)
                        ImageOptions.Image = uri.GetImage();
                    if (uri.HasLargeImage)
                        ImageOptions.Image = uri.GetLargeImage();
                    if (uri.HasSvgImage) {
                        SvgBitmap bitmap = uri.GetSvgBitmap();
                        if (bitmap != null) {
                            ImageOptions.SvgImage = bitmap.SvgImage;
                            ImageOptions.SvgImageSize = new Size(16, 16);
                        }
                    }
                }
            }
        }
        sealed class UserDefinedListPainter : DevExpress.XtraEditors.Drawing.PainterCheckedListBox {
            /// <summary>
            /// The cast assumes that every item info comes from
            /// UserDefinedListViewInfo.CreateItemInfo. The image is drawn after the base item, only
            /// when one was assigned and its rectangle was laid out.
            /// </summary>
            protected override void DrawItemCore(DevExpress.XtraEditors.Drawing.ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo, ListBoxDrawItemEventArgs e) {
                base.DrawItemCore(info, itemInfo, e);
                UserDefinedListViewInfo.FilterItemInfo filterItem = (UserDefinedListViewInfo.FilterItemInfo)itemInfo;
                if (filterItem.HasImage && !filterItem.ImageRect.IsEmpty) {                    
                    DrawImage(info, filterItem);
                }
            }
            void DrawImage(DevExpress.XtraEditors.Drawing.ControlGraphicsInfoArgs info, UserDefinedListViewInfo.FilterItemInfo itemInfo) {
                // The image is fetched for the current look-and-feel and item state, drawn whole
                // into ImageRect with the item's enabled flag, and then passed to
                // DestroyImageListImage.
                Image image = itemInfo.ImageOptions.GetImage(itemInfo.ListBoxControl.LookAndFeel, itemInfo.GetItemObjectState());
                if (image != null)
                    info.Cache.DrawImage(image, itemInfo.ImageRect, new Rectangle(Point.Empty, image.Size), itemInfo.Enabled);
                ImageCollection.DestroyImageListImage(image);
            }
        }
    }
}
