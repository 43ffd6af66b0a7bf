/*
 * Helpers for tile layout. ScaleImage sizes an image for a tile area by scale mode, and its second
 * overload also reports the full zoomed size before clipping. Layout groups and items hold the
 * bounds computed for each group and tile. Each item places itself from the current layout cursor
 * and its column, sub-column and sub-row. Drop info describes a pending drag target and compares
 * by reference on its item and group.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Drawing;

namespace DevExpress.XtraEditors {
    internal static class TileItemImageScaleModeHelper {
        /// <summary>
        /// Stretch modes fill one axis and cap the other at the smaller of area and image. Zoom
        /// modes scale both axes by one ratio. Example: area 200x100, image 400x100 gives ratios
        /// 0.5 and 1; ZoomInside gives 200x50 and ZoomOutside gives 400x100.
        /// </summary>
        public static Size ScaleImage(Size size, Size imageSize, TileItemImageScaleMode scaleMode) {
            switch (scaleMode) {
                case TileItemImageScaleMode.Default:
                case TileItemImageScaleMode.NoScale:
                    return imageSize;
                case TileItemImageScaleMode.Stretch:
                    return size;
                case TileItemImageScaleMode.StretchHorizontal:
                    return new Size(size.Width, Math.Min(size.Height, imageSize.Height));
                case TileItemImageScaleMode.StretchVertical:
                    return new Size(Math.Min(imageSize.Width, size.Width), size.Height);
                case TileItemImageScaleMode.ZoomInside:
                case TileItemImageScaleMode.ZoomOutside:
                case TileItemImageScaleMode.Squeeze:
                    // Squeeze never enlarges: an image smaller than the area on both axes keeps
                    // its own size, and only larger images are shrunk like ZoomInside.
                    if (imageSize.Width < size.Width && imageSize.Height < size.Height && scaleMode == TileItemImageScaleMode.Squeeze) return imageSize;
                    float ratioX = (float)size.Width / (float)imageSize.Width;
                    float ratioY = (float)size.Height / (float)imageSize.Height;
                    float ratio;
                    if (scaleMode == TileItemImageScaleMode.ZoomInside || scaleMode == TileItemImageScaleMode.Squeeze) {
                        ratio = ratioX > ratioY ? ratioY : ratioX;
                    } else {
                        ratio = ratioX > ratioY ? ratioX : ratioY;
                    }
                    // Adding 0.5 before the int cast rounds to the nearest pixel.
                    Size newSize = new Size((int) (imageSize.Width * ratio + 0.5f), (int) (imageSize.Height * ratio + 0.5f));
                    return newSize;
                default:
                    return imageSize;
            }
        }
        /// <summary>
        /// Same sizing rules, but zoomed results are clipped to the area. notCroppedSize receives
        /// the unclipped size (400x100 with a 200x100 result in the ZoomOutside example). It stays
        /// empty for modes that never clip.
        /// </summary>
        public static Size ScaleImage(Size size, Size imageSize, TileItemImageScaleMode scaleMode, out Size notCroppedSize) {
            notCroppedSize = Size.Empty;
            switch (scaleMode) {
                case TileItemImageScaleMode.Default:
                case TileItemImageScaleMode.NoScale:
                    return imageSize;
                case TileItemImageScaleMode.Stretch:
                    return size;
                case TileItemImageScaleMode.StretchHorizontal:
                    notCroppedSize = new Size(size.Width, imageSize.Height);
                    return new Size(size.Width, Math.Min(size.Height, imageSize.Height));
                case TileItemImageScaleMode.StretchVertical:
                    notCroppedSize = new Size(imageSize.Width, size.Height);
                    return new Size(Math.Min(imageSize.Width, size.Width), size.Height);
                case TileItemImageScaleMode.ZoomInside:
                case TileItemImageScaleMode.ZoomOutside:
                case TileItemImageScaleMode.Squeeze:
                    if (imageSize.Width < size.Width && imageSize.Height < size.Height && scaleMode == TileItemImageScaleMode.Squeeze) return imageSize;
                    float ratioX = (float)size.Width / (float)imageSize.Width;
                    float ratioY = (float)size.Height / (float)imageSize.Height;
                    float ratio;
                    if (scaleMode == TileItemImageScaleMode.ZoomInside || scaleMode == TileItemImageScaleMode.Squeeze) {
                        ratio = ratioX > ratioY ? ratioY : ratioX;
                    } else {
                        ratio = ratioX > ratioY ? ratioX : ratioY;
                    }
                    int notCroppedWidth = (int)(imageSize.Width * ratio + 0.5f);
                    int notCroppedHeight = (int)(imageSize.Height * ratio + 0.5f);
                    notCroppedSize = new Size(notCroppedWidth, notCroppedHeight);
                    return new Size(Math.Min(notCroppedWidth, size.Width), Math.Min(notCroppedHeight, size.Height));
                default:
                    return imageSize;
            }
        }
    }

    public class TileControlLayoutGroup {
        public TileControlLayoutGroup() {
            Items = new List<TileControlLayoutItem>();
        }
        public TileGroup Group { get; set; }
        public TileLordeNorInfo GroupInfo { get; set; }
        public List<TileControlLayoutItem> Items { get; set; }
        public Rectangle Bounds { get; set; }
        public Rectangle TextBounds { get; set; }
        /// <summary>
        /// Returns null for the last item or for an item not in this group.
        /// </summary>
        public TileControlLayoutItem GetNextItem(TileControlLayoutItem current) {
            int index = Items.IndexOf(current);
            if (index < 0 || index + 1 >= Items.Count) return null;
            return Items[index + 1];
        }
    }

    public class TileControlLayoutItem {
        public TileControlLayoutItem() {
            Position = new TileItemPosition();
        }
        public TileItem Item { get; set; }
        public TileItemViewInfo ItemInfo { get; set; }
        public TileItemPosition Position { get; set; }
        public Rectangle Bounds { get; set; }
        public virtual void LayoutItem(TileGroupLayoutInfo info) {
            Bounds = new Rectangle(CalcLocation(info), ItemInfo.Size);
        }
        public TileControlViewInfo ControlInfo {
            get { return ItemInfo.ControlInfo; }
        }

        /// <summary>
        /// Left-to-right: info.Location is the left edge of the current slot. Columns step by
        /// ItemSize plus indent, and small items also step by SmallItemSize plus indent per
        /// sub-column and sub-row. Example: ItemSize 120, indent 10, Column 1 gives x + 130.
        /// </summary>
        protected virtual Point CalcLocation(TileGroupLayoutInfo info) {
            if (!ControlInfo.IsRightToLeft) {
                if (ItemInfo.IsLarge) { return info.Location; }
                if (ItemInfo.IsSmall) {
                    int x = info.Location.X;
                    x += info.ItemPosition.Column * (ControlInfo.ItemSize + ControlInfo.IndentBetweenItems);
                    x += info.ItemPosition.SubColumn * (ControlInfo.SmallItemSize + ControlInfo.IndentBetweenItems);
                    return new Point(x, info.Location.Y + info.ItemPosition.SubRow * (ControlInfo.SmallItemSize + ControlInfo.IndentBetweenItems));
                }
                return new Point(info.Location.X + info.ItemPosition.Column * (ControlInfo.ItemSize + ControlInfo.IndentBetweenItems), info.Location.Y);
            } else {
                if (ItemInfo.IsLarge) { return new Point(info.Location.X - (ControlInfo.ItemSize * 2 + ControlInfo.IndentBetweenItems), info.Location.Y); }
                if (ItemInfo.IsSmall) {
                    int x = info.Location.X - ControlInfo.SmallItemSize;
                    x -= info.ItemPosition.Column * (ControlInfo.ItemSize + ControlInfo.IndentBetweenItems);
                    x -= info.ItemPosition.SubColumn * (ControlInfo.SmallItemSize + ControlInfo.IndentBetweenItems);
                    return new Point(x, info.Location.Y + info.ItemPosition.SubRow * (ControlInfo.SmallItemSize + ControlInfo.IndentBetweenItems));
                }
                int locX = info.Location.X - ItemInfo.Size.Width;
                return new Point(locX - info.ItemPosition.Column * (ControlInfo.ItemSize + ControlInfo.IndentBetweenItems), info.Location.Y);
            }
        }
        public virtual void LayoutItemVertical(Point point) {
            Bounds = new Rectangle(point, ItemInfo.Size);
        }
    }

    public class TileControlDropItemInfo {
        public TileControlDropSide GroupDropSide { get; set; }
        public TileItem DropItem { get; set; }
        public TileGroup Group { get; set; }
        public bool InsertNewGroupBeforeGroup { get; set; }
        public TileLordeNorInfo NearestGroupInfo { get; set; }
        public TileGroup NearestGroup {
            get { return NearestGroupInfo == null ? null : NearestGroupInfo.Group; }
        }

        public override int GetHashCode() {
            return base.GetHashCode();
        }

        public int Index {
            // −1 when no item is being dropped; otherwise the item's index within its own group.
            get { return DropItem == null ? -1 : DropItem.Group.Items.IndexOf(DropItem); }
        }

        /// <summary>
        /// Two drop infos are equal when they refer to the same item instance and the same group
        /// instance. The side, nearest group and new-group flag are not compared.
        /// </summary>
        public override bool Equals(object obj) {
            TileControlDropItemInfo item = obj as TileControlDropItemInfo;
            if (item == null) return false;
            return object.ReferenceEquals(item.DropItem, DropItem) && object.ReferenceEquals(item.Group, Group);
        }
    }
}
