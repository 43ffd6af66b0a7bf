/*
 * Arranges radio group items in wrapping lines. Calculate walks the items in order at their best
 * size and starts a new line when the next item would push the running width past ItemsRect. Each
 * finished line goes to CalculateLine, which sets bounds at the line's Y and height, has
 * RadioPainter measure glyph and caption, then shifts the line for Center or Far alignment.
 * CalcContentSize runs a trial layout inside the editor's maximum size or, without one, estimates
 * a single line.
 */
namespace DevExpress.XtraEditors.ViewInfo {
    using DevExpress.Utils;
    using DevExpress.XtraEditors.Repository;
    using System;
    using System.Collections;
    using Drawing = System.Drawing;
    using System.Windows.Forms;

    public class RadioGroupFlowItemsLayout : RadioGroupItemsLayoutBase {
        public RadioGroupFlowItemsLayout(RadioLordeNorInfo viewInfo) : base(viewInfo) { }
        /// <summary>
        /// This is at least 4, otherwise twice the content indent. It is also the fallback spacing
        /// when no flow indent is configured.
        /// </summary>
        protected virtual int HorzItemIndent {
            get { return Math.Max(4, 2 * ViewInfo.HorzContentIndent); }
        }
        protected virtual int HorzIndentBetweenItems {
            get {
                if (ViewInfo.FlowLayoutItemHorzIndent <= 0)
                    return HorzItemIndent;
                return ViewInfo.FlowLayoutItemHorzIndent;
            }
        }
        protected virtual int VertIndentBetweenItems {
            get {
                if (ViewInfo.FlowLayoutItemVertIndent <= 0)
                    return VertItemIndent;
                return ViewInfo.FlowLayoutItemVertIndent;
            }
        }
        protected virtual int VertItemIndent {
            get { return Math.Max(4, 2 * ViewInfo.VertContentIndent); }
        }
        public override void Calculate() {
            ViewInfo.GInfo.AddGraphics(null, ViewInfo.OwnerControl?.ScaleDPI);
            try {
                int lineStart = 0;
                // Holds the current line's Y, starting at ItemsRect.Top; in-place editors whose
                // items start at 0 get a VertItemIndent top margin.
                int lineHeight = ViewInfo.ItemsRect.Top;
                if (ViewInfo.InplaceType != InplaceType.Standalone) {
                    if (ViewInfo.ItemsRect.Top == 0) {
                        lineHeight += VertItemIndent;
                    }
                }
                Drawing.Size currentSize = Drawing.Size.Empty;
                for (int i = 0; i < Item.Items.Count; i++) {
                    RadioGroupItemViewInfo itemInfo = ViewInfo.CreateItemInfo(Item.Items[i]);
                    if (ViewInfo.SelectedIndex == i) {
                        itemInfo.CheckState = CheckState.Checked;
                        itemInfo.Focused = ViewInfo.Focused;
                    }
                    Drawing.Size size = ViewInfo.GetItemBestSize(Item.Items[i]);
                    itemInfo.Bounds = new Drawing.Rectangle(Drawing.Point.Empty, size);
                    // The first item never wraps, even if it is wider than ItemsRect. The running
                    // width adds an indent after each item: width 200, indent 8 and items 90, 90,
                    // 50 give 98, then 196, and 196 + 50 > 200 wraps the third.
                    if (i != 0 && currentSize.Width + size.Width > ViewInfo.ItemsRect.Width) {
                        // Lays out items lineStart to i-1, then moves Y down by the line's height
                        // plus the vertical indent.
                        CalculateLine(lineHeight, currentSize.Height, lineStart, i);
                        lineHeight += currentSize.Height + VertIndentBetweenItems;
                        currentSize = size;
                        currentSize.Width += HorzIndentBetweenItems;
                        lineStart = i;
                    }
                    else {
                        currentSize.Width += size.Width + HorzIndentBetweenItems;
                        currentSize.Height = Math.Max(size.Height, currentSize.Height);
                    }
                    // CalculateLine reads ItemsInfo by item index, so entries must line up with
                    // Item.Items positions.
                    ViewInfo.ItemsInfo.Add(itemInfo);
                }
                // This holds whenever there are items, and it places the last, unfinished line.
                if (lineStart < Item.Items.Count) {
                    CalculateLine(lineHeight, currentSize.Height, lineStart, Item.Items.Count);
                }
            }
            finally {
                ViewInfo.GInfo.ReleaseGraphics();
            }
        }
        protected virtual void CalculateLine(int y, int height, int start, int end) {
            // Left-to-right lines grow from the left edge, right-to-left lines from the right
            // edge.
            int offset = ViewInfo.RightToLeft ? ViewInfo.ItemsRect.Right : ViewInfo.ItemsRect.Left;
            int origin = offset;
            int lineEnd = origin;
            ArrayList items = ViewInfo.ItemsInfo;
            for (int i = start; i < end; i++) {
                RadioGroupItemViewInfo itemInfo = items[i] as RadioGroupItemViewInfo;
                if (itemInfo != null) {
                    int width = itemInfo.Bounds.Width;
                    if (ViewInfo.RightToLeft) {
                        offset -= width;
                        // The item is clipped so it does not cross ItemsRect.X, and its left edge
                        // moves to match: with X 0, offset 50 and width 80, the width becomes 50
                        // and the item starts at 0.
                        width = Math.Min(width, offset + width - ViewInfo.ItemsRect.X);
                        offset += itemInfo.Bounds.Width - width;
                    }
                    else {
                        width = Math.Min(width, ViewInfo.ItemsRect.Right - offset);
                    }
                    // All items in a line share its height, so shorter items get the tallest
                    // item's height.
                    itemInfo.Bounds = new Drawing.Rectangle(offset, y, width, height);
                    itemInfo.Graphics = ViewInfo.GInfo.Graphics;
                    ViewInfo.RadioPainter.CalcObjectBounds(itemInfo);
                    itemInfo.Graphics = null;
                    ViewInfo.UpdateItemState(itemInfo, i);
                    if (ViewInfo.RightToLeft) {
                        offset -= HorzIndentBetweenItems;
                    }
                    else {
                        offset += width + HorzIndentBetweenItems;
                    }
                    // The line end lies past the trailing indent, so the measured line width
                    // includes it.
                    lineEnd = offset;
                }
            }
            ApplyAlignment(ViewInfo.ItemHorzAlignment, Math.Abs(lineEnd - origin), start, end);
        }
        void ApplyAlignment(DevExpress.XtraEditors.RadioItemHorzAlignment align, int lineWidth, int start, int end) {
            // Near alignment leaves the line where it is. Free space is the width left over,
            // halved for Center: a width of 200 with a line of 150 shifts Far by 50 and Center by
            // 25.
            if (align == DevExpress.XtraEditors.RadioItemHorzAlignment.Center || align == DevExpress.XtraEditors.RadioItemHorzAlignment.Far) {
                int offset = ViewInfo.ItemsRect.Width - lineWidth;
                if (align == DevExpress.XtraEditors.RadioItemHorzAlignment.Center)
                    offset /= 2;
                if (offset > 0) {
                    // Right-to-left lines sit at the right edge, so the shift is negated to move
                    // them left.
                    if (ViewInfo.RightToLeft) {
                        MakeOffset(-offset, 0, start, end);
                    }
                    else {
                        MakeOffset(offset, 0, start, end);
                    }
                }
            }
        }
        public override Drawing.Size CalcContentSize(Drawing.Graphics g) {
            Drawing.Size contentSize = CalcContentSizeCore(g);
            return new Drawing.Size(contentSize.Width + ViewInfo.Padding.Horizontal, contentSize.Height + ViewInfo.Padding.Vertical);
        }
        protected virtual Drawing.Size CalcContentSizeCore(Drawing.Graphics g) {
            Drawing.Size res = Drawing.Size.Empty;
            int maxWidth = 0;
            int maxHeight = 0;
            if (Item != null) {
                // The maximum size comes from the item through ISupportAutoHeight, and both values
                // must be positive for a trial layout.
                maxWidth = ((ISupportAutoHeight)Item).MaxWidth;
                maxHeight = ((ISupportAutoHeight)Item).MaxHeight;
            }
            if (maxWidth > 0 && maxHeight > 0) {
                // Runs a real layout inside the maximum bounds, which leaves ViewInfo with these
                // bounds and items.
                ViewInfo.ItemsInfo.Clear();
                ViewInfo.Bounds = new Drawing.Rectangle(Drawing.Point.Empty, new Drawing.Size(maxWidth, maxHeight));
                ViewInfo.CalcRectsCore();
                foreach(RadioGroupItemViewInfo item in ViewInfo.ItemsInfo) {
                    res.Width = Math.Max(res.Width, item.Bounds.Right);
                    res.Height = Math.Max(res.Height, item.Bounds.Bottom);
                }
                // Adds the margin between ItemsRect and Bounds on the right and bottom, and
                // removes the focus rectangle thickness on both sides when it is drawn.
                if(res != Drawing.Size.Empty) {
                    res.Width += ViewInfo.Bounds.Right - ViewInfo.ItemsRect.Right;
                    res.Height += ViewInfo.Bounds.Bottom - ViewInfo.ItemsRect.Bottom;
                    if (ViewInfo.AllowDrawFocusRect) {
                        res.Width -= ViewInfo.FocusRectThin * 2;
                        res.Height -= ViewInfo.FocusRectThin * 2;
                    }
                }
                res.Width = Math.Min(res.Width, maxWidth);
                res.Height = Math.Min(res.Height, maxHeight);
            }
            else {
                // Without a maximum size, estimates one line holding every item at its best size,
                // each followed by the horizontal indent.
                foreach(DevExpress.XtraEditors.Controls.RadioGroupItem item in Item.Items) {
                    Drawing.Size taken = ViewInfo.GetItemBestSize(item);
                    res.Height = Math.Max(res.Height, taken.Height);
                    res.Width += (taken.Width + HorzIndentBetweenItems);
                }
            }
            return res;
        }
        public override int GetItemsPerColumn() {
            // Returns the whole item count, whatever the wrapping.
            return Item.Items.Count;
        }
    }
}
