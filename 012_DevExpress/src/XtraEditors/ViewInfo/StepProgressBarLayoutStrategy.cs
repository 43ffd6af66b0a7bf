/*
 * Layout strategies compute item sizes, item positions and connector geometry for a step progress
 * bar, with one concrete class per orientation and direction. The base class holds the shared
 * steps: it sizes the items area from item count, maximum item size and indent, clips that size to
 * the content area and aligns it, places items one after another, and advances the progress point
 * along the connectors. Horizontal and vertical subclasses map "length" to width or height and put
 * the two item halves on the cross axis. Normal and inverted subclasses choose the starting edge
 * and the stepping direction, and they swap the connector endpoints so connector rectangles grow
 * toward positive coordinates.
 */
using DevExpress.Utils;
using DevExpress.Utils.Extensions;
using System;
using System.Drawing;
using System.Windows.Forms;
namespace DevExpress.XtraEditors.ViewInfo {
    internal abstract class StepProgressBarLayoutStrategyBase : IStepProgressBarLayoutStrategy {
        /// <summary>
        /// Here maxLength is the extent along the layout axis, and the two halves are summed on the
        /// cross axis.
        /// </summary>
        protected abstract Size GetItemSize(int maxLength, Tuple<int, int> maxHalfs);
        protected abstract Size CalcItemsContentSize(int itemsCount, Size itemSize, int indentBetweenItems);
        protected abstract Point GetFirstItemLocation(Rectangle itemsContentRect, Size currentItemSize);
        protected abstract Point GetNextItemLocation(Rectangle prevItemBounds, Size currentItemSize, int itemsIndent);
        /// <summary>
        /// Returns the distance from the content area's starting edge to the far edge of the last
        /// item.
        /// </summary>
        public abstract int GetItemsLength(StepProgressBarViewInfo vi, Rectangle lastItemBounds);
        public abstract int GetLength(Size size);
        public abstract Point CalcProgressConnectionPointCore(Point prevConnectionPoint, StepProgressBarItemViewInfo itemVi);
        public abstract Size GetConnectorShadowBitmapSize(StepProgressBarViewInfo stepProgressBarViewInfo);
        public abstract Rectangle GetConnectorShadowRectCore(Point prevPoint, Point currentPoint, int offset, int thickness);
        public abstract Point GetFirstConnectionLinePoint(Point prevPoint, Point currentPoint);
        public abstract Point GetSecondConnectionLinePoint(Point prevPoint, Point currentPoint);
        public Size CalcFixedItemMaxSize(StepProgressBarViewInfo vi) {
            return GetItemSize(vi.FixedItemsSizeInfo.MaxLength, vi.FixedItemsSizeInfo.MaxHalfs);
        }
        public Size CalcCompactItemMaxSize(StepProgressBarViewInfo vi) {
            return GetItemSize(vi.CompactItemsSizeInfo.MaxLength, vi.CompactItemsSizeInfo.MaxHalfs);
        }
        /// <summary>
        /// Example (horizontal): 4 items of 100x40 with indent 10 give 4*100+3*10 = 430 by 40. In a
        /// 300-wide content area the width is clipped to 300, and the result is then aligned by
        /// ContentAlignment. This reads vi.CompactItemMaxSize, so that value must be computed
        /// first.
        /// </summary>
        public Rectangle CalcItemsContentRect(StepProgressBarViewInfo vi) {
            Size itemsContentSize = CalcItemsContentSize(vi.OwnerControl.Items.Count, vi.CompactItemMaxSize, vi.IndentBetweenItems);
            itemsContentSize = new Size(Math.Min(itemsContentSize.Width, vi.ContentAreaBounds.Width), Math.Min(itemsContentSize.Height, vi.ContentAreaBounds.Height));
            return PlacementHelper.Arrange(itemsContentSize, vi.ContentAreaBounds, vi.OwnerControl.ContentAlignment);
        }
        /// <summary>
        /// Empty previous bounds marks the first item, which then starts from vi.ItemsContentRect.
        /// Every later item is offset from its predecessor by the indent.
        /// </summary>
        public virtual Point GetItemLocation(StepProgressBarViewInfo vi, Rectangle prevItemBounds, Size currentItemSize) {
            if (prevItemBounds.IsEmpty) {
                return GetFirstItemLocation(vi.ItemsContentRect, currentItemSize);
            }
            return GetNextItemLocation(prevItemBounds, currentItemSize, vi.IndentBetweenItems);
        }
        public Size CalcBestSize(StepProgressBarViewInfo vi) {
            // FullSize mode uses zero indent, and other modes use the owner's indent; the control
            // padding is added before the scroll adjustment.
            int indentBetween = vi.ActualLayoutMode == StepProgressBarLayoutMode.FullSize ? 0 : vi.OwnerControl.IndentBetweenItems;
            return vi.Scroll.GetSizeWithScroll(CalcItemsContentSize(vi.OwnerControl.Items.Count, vi.FixedItemMaxSize, indentBetween) + ((Control)vi.OwnerControl).Padding.Size);
        }
        /// <summary>
        /// An active item pulls progress fully to its first connection point. An item not in
        /// progress leaves the point where it was, and any other item gets a partial advance from
        /// the subclass.
        /// </summary>
        public Point CalcProgressConnectionPoint(Point prevConnectionPoint, StepProgressBarItemViewInfo itemVi) {
            if (itemVi.IsActive)
                return itemVi.FirstConnectionPoint;
            if (!itemVi.InProgress)
                return prevConnectionPoint;
            return CalcProgressConnectionPointCore(prevConnectionPoint, itemVi);
        }
        /// <summary>
        /// Half the thickness, by integer division, shifts the rectangle so it is centered on the
        /// line. For example, thickness 5 gives offset 2, so a line at y 50 yields a band from 48
        /// to 53.
        /// </summary>
        public Rectangle GetConnectorRect(StepProgressBarViewInfo vi, Point prevPoint, Point currentPoint) {
            int offset = vi.OwnerControl.ConnectorLineThickness / 2;
            int thickness = vi.OwnerControl.ConnectorLineThickness;
            return GetConnectorShadowRectCore(prevPoint, currentPoint, offset, thickness);
        }
    }
    internal abstract class StepProgressBarLayoutHorizontalStrategy : StepProgressBarLayoutStrategyBase {
        /// <summary>
        /// For example, a max length of 120 with halves of 30 and 20 gives a 120x50 item.
        /// </summary>
        protected override Size GetItemSize(int maxLength, Tuple<int, int> halfs) {
            return new Size(maxLength, halfs.Item1 + halfs.Item2);
        }
        protected override Size CalcItemsContentSize(int itemsCount, Size itemSize, int indentBetweenItems) {
            int itemsContentWidth = itemSize.Width * itemsCount;
            // With zero items no indent is added, which keeps the width at 0 rather than negative.
            itemsContentWidth += itemsCount > 0 ? indentBetweenItems * (itemsCount - 1) : 0;
            return new Size(itemsContentWidth, itemSize.Height);
        }
        /// <summary>
        /// Measured from the content area's left edge, not from the aligned items rectangle.
        /// </summary>
        public override int GetItemsLength(StepProgressBarViewInfo vi, Rectangle lastItemBounds) {
            return lastItemBounds.Right - vi.ContentAreaBounds.Left;
        }
        public override int GetLength(Size size) {
            return size.Width;
        }
        public override Size GetConnectorShadowBitmapSize(StepProgressBarViewInfo stepProgressBarViewInfo) {
            return new Size(stepProgressBarViewInfo.ConnectorShadowBitmapLength, stepProgressBarViewInfo.ConnectorLineThickness);
        }
        /// <summary>
        /// Example: prev (10,50), current (110,50), thickness 4, offset 2 give the rectangle
        /// (10,48,100,4).
        /// </summary>
        public override Rectangle GetConnectorShadowRectCore(Point prevPoint, Point currentPoint, int offset, int thickness) {
            Point firstPoint = GetFirstConnectionLinePoint(prevPoint, currentPoint).WithVertOffset(-offset);
            Point secondPoint = GetSecondConnectionLinePoint(prevPoint, currentPoint).WithVertOffset(-offset);
            return new Rectangle(firstPoint, new Size(secondPoint.X - firstPoint.X, thickness));
        }
    }
    internal class StepProgressBarLayoutHorizontalDirectionNormalStrategy : StepProgressBarLayoutHorizontalStrategy {
        /// <summary>
        /// Example: prev x 10 and first connection x 110 give maxLength 100. The item's progress
        /// length is added to x, and y stays on the line.
        /// </summary>
        public override Point CalcProgressConnectionPointCore(Point prevConnectionPoint, StepProgressBarItemViewInfo itemVi) {
            int maxLength = itemVi.FirstConnectionPoint.X - prevConnectionPoint.X;
            return new Point(prevConnectionPoint.X + itemVi.GetProgressLength(maxLength), prevConnectionPoint.Y);
        }
        protected override Point GetFirstItemLocation(Rectangle itemsContentRect, Size currentItemSize) {
            return itemsContentRect.Location;
        }
        /// <summary>
        /// The next item begins at the previous item's right edge plus the indent, on the same top.
        /// </summary>
        protected override Point GetNextItemLocation(Rectangle prevItemBounds, Size currentItemSize, int itemsIndent) {
            return prevItemBounds.RightTop().WithHorzOffset(itemsIndent);
        }
        /// <summary>
        /// In normal direction the previous point is already the left end, so the points pass
        /// through in order.
        /// </summary>
        public override Point GetFirstConnectionLinePoint(Point prevPoint, Point currentPoint) {
            return prevPoint;
        }
        public override Point GetSecondConnectionLinePoint(Point prevPoint, Point currentPoint) {
            return currentPoint;
        }
    }
    internal class StepProgressBarLayoutHorizontalDirectionInvertedStrategy : StepProgressBarLayoutHorizontalStrategy {
        /// <summary>
        /// The first item sits flush with the right edge of the items rectangle.
        /// </summary>
        protected override Point GetFirstItemLocation(Rectangle itemsContentRect, Size currentItemSize) {
            return itemsContentRect.RightTop().WithHorzOffset(-currentItemSize.Width);
        }
        /// <summary>
        /// Example: a previous item at x 300, indent 10 and width 100 put the next item at x 190.
        /// </summary>
        protected override Point GetNextItemLocation(Rectangle prevItemBounds, Size currentItemSize, int itemsIndent) {
            return prevItemBounds.Location.WithHorzOffset(-itemsIndent - currentItemSize.Width);
        }
        /// <summary>
        /// Measured from the content area's right edge back to the last item's left edge.
        /// </summary>
        public override int GetItemsLength(StepProgressBarViewInfo vi, Rectangle lastItemBounds) {
            return vi.ContentAreaBounds.Right - lastItemBounds.Left;
        }
        /// <summary>
        /// This mirrors the normal case: maxLength is prev x minus target x, and progress moves
        /// left.
        /// </summary>
        public override Point CalcProgressConnectionPointCore(Point prevConnectionPoint, StepProgressBarItemViewInfo itemVi) {
            int maxLength = prevConnectionPoint.X - itemVi.FirstConnectionPoint.X;
            return new Point(prevConnectionPoint.X - itemVi.GetProgressLength(maxLength), prevConnectionPoint.Y);
        }
        /// <summary>
        /// The endpoints are swapped because the current point lies left of the previous one. This
        /// keeps the first point leftmost, so the rectangle width stays positive.
        /// </summary>
        public override Point GetFirstConnectionLinePoint(Point prevPoint, Point currentPoint) {
            return currentPoint;
        }
        public override Point GetSecondConnectionLinePoint(Point prevPoint, Point currentPoint) {
            return prevPoint;
        }
    }
    internal abstract class StepProgressBarLayoutVerticalStrategy : StepProgressBarLayoutStrategyBase {
        /// <summary>
        /// Vertical layouts put the summed halves in the width and the max length in the height.
        /// </summary>
        protected override Size GetItemSize(int maxLength, Tuple<int, int> halfs) {
            return new Size(halfs.Item1 + halfs.Item2, maxLength);
        }
        /// <summary>
        /// With zero items no indent is added, which keeps the height at 0.
        /// </summary>
        protected override Size CalcItemsContentSize(int itemsCount, Size itemSize, int indentBetweenItems) {
            int itemsContentHeight = itemSize.Height * itemsCount;
            itemsContentHeight += itemsCount > 0 ? indentBetweenItems * (itemsCount - 1) : 0;
            return new Size(itemSize.Width, itemsContentHeight);
        }
        /// <summary>
        /// Measured from the content area's top edge to the last item's bottom edge.
        /// </summary>
        public override int GetItemsLength(StepProgressBarViewInfo vi, Rectangle lastItemBounds) {
            return lastItemBounds.Bottom - vi.ContentAreaBounds.Top;
        }
        public override int GetLength(Size size) {
            return size.Height;
        }
        public override Size GetConnectorShadowBitmapSize(StepProgressBarViewInfo stepProgressBarViewInfo) {
            return new Size(stepProgressBarViewInfo.ConnectorLineThickness, stepProgressBarViewInfo.ConnectorShadowBitmapLength);
        }
        /// <summary>
        /// Example: prev (40,10), current (40,90), thickness 6, offset 3 give the rectangle
        /// (37,10,6,80).
        /// </summary>
        public override Rectangle GetConnectorShadowRectCore(Point prevPoint, Point currentPoint, int offset, int thickness) {
            Point firstPoint = GetFirstConnectionLinePoint(prevPoint, currentPoint).WithHorzOffset(-offset);
            Point secondPoint = GetSecondConnectionLinePoint(prevPoint, currentPoint).WithHorzOffset(-offset);
            return new Rectangle(firstPoint, new Size(thickness, secondPoint.Y - firstPoint.Y));
        }
    }
    internal class StepProgressBarLayoutVerticalDirectionNormalStrategy : StepProgressBarLayoutVerticalStrategy {
        protected override Point GetFirstItemLocation(Rectangle itemsContentRect, Size currentItemSize) {
            return itemsContentRect.Location;
        }
        /// <summary>
        /// The next item starts below the previous one by the indent, on the same left edge.
        /// </summary>
        protected override Point GetNextItemLocation(Rectangle prevItemBounds, Size currentItemSize, int itemsIndent) {
            return prevItemBounds.LeftBottom().WithVertOffset(itemsIndent);
        }
        /// <summary>
        /// Example: prev y 20 and target y 120 give maxLength 100. The progress length is added to
        /// y, and x stays fixed.
        /// </summary>
        public override Point CalcProgressConnectionPointCore(Point prevConnectionPoint, StepProgressBarItemViewInfo itemVi) {
            int maxLength = itemVi.FirstConnectionPoint.Y - prevConnectionPoint.Y;
            return new Point(prevConnectionPoint.X, prevConnectionPoint.Y + itemVi.GetProgressLength(maxLength));
        }
        /// <summary>
        /// In top-to-bottom order the previous point is already the upper end.
        /// </summary>
        public override Point GetFirstConnectionLinePoint(Point prevPoint, Point currentPoint) {
            return prevPoint;
        }
        public override Point GetSecondConnectionLinePoint(Point prevPoint, Point currentPoint) {
            return currentPoint;
        }
    }
    internal class StepProgressBarLayoutVerticalDirectionInvertedStrategy : StepProgressBarLayoutVerticalStrategy {
        /// <summary>
        /// The first item's bottom aligns with the items rectangle's bottom.
        /// </summary>
        protected override Point GetFirstItemLocation(Rectangle itemsContentRect, Size currentItemSize) {
            return itemsContentRect.LeftBottom().WithVertOffset(-currentItemSize.Height);
        }
        /// <summary>
        /// Example: a previous item at y 400, indent 10 and height 80 put the next item at y 310.
        /// </summary>
        protected override Point GetNextItemLocation(Rectangle prevItemBounds, Size currentItemSize, int itemsIndent) {
            return prevItemBounds.Location.WithVertOffset(-itemsIndent - currentItemSize.Height);
        }
        /// <summary>
        /// Measured from the content area's bottom edge up to the last item's top edge.
        /// </summary>
        public override int GetItemsLength(StepProgressBarViewInfo vi, Rectangle lastItemBounds) {
            return vi.ContentAreaBounds.Bottom - lastItemBounds.Top;
        }
        /// <summary>
        /// Progress moves upward, so the progress length is subtracted from the previous y.
        /// </summary>
        public override Point CalcProgressConnectionPointCore(Point prevConnectionPoint, StepProgressBarItemViewInfo itemVi) {
            int maxLength = prevConnectionPoint.Y - itemVi.FirstConnectionPoint.Y;
            return new Point(prevConnectionPoint.X, prevConnectionPoint.Y - itemVi.GetProgressLength(maxLength));
        }
        /// <summary>
        /// The endpoints are swapped so the first point is the upper one, which keeps the rectangle
        /// height positive.
        /// </summary>
        public override Point GetFirstConnectionLinePoint(Point prevPoint, Point currentPoint) {
            return currentPoint;
        }
        public override Point GetSecondConnectionLinePoint(Point prevPoint, Point currentPoint) {
            return prevPoint;
        }
    }
}
