/*
 * Lays out tiles as a uniform grid whose cell size adapts to the space available. Before the base
 * layout runs, CreateLayoutInfoCore calls CalcAdaptiveConstrains. That method finds how many
 * columns and rows of at least MinSize fit, trims the grid toward the item count, and splits the
 * content area into AdaptiveItemSize. RowCount, ColCount and AdaptiveItemSize are then shared
 * state that every later move and position step reads. In horizontal orientation items fill each
 * column downward and wrap after RowCount rows; in vertical orientation they fill each row and
 * wrap after ColCount columns.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using System.Drawing;

namespace DevExpress.XtraEditors {
    public class TileControlAdaptiveCalculator : TileControlLayoutCalculator {
        /// <summary>
        /// Written only by CalcAdaptiveConstrains or copied from a previous calculator. They are
        /// left untouched when there are no visible items, because that calculation returns early.
        /// </summary>
        public int ColCount { get; private set; }
        public int RowCount { get; private set; }
        public Size AdaptiveItemSize { get; private set; }

        public TileControlAdaptiveCalculator(TileControlViewInfo viewInfo)
            : base(viewInfo) {
        }

        /// <summary>
        /// base.Clone builds the copy. When the copy is adaptive, the three computed grid values
        /// are carried over so it lays out with the same grid.
        /// </summary>
        public override TileControlLayoutCalculator Clone() {
            TileControlLayoutCalculator cloned = base.Clone();
            TileControlAdaptiveCalculator cCloned = cloned as TileControlAdaptiveCalculator;
            if (cCloned != null) {
                cCloned.ColCount = ColCount;
                cCloned.RowCount = RowCount;
                cCloned.AdaptiveItemSize = AdaptiveItemSize;
            }
            return cloned;
        }

        /// <summary>
        /// Each item keeps a reference to this calculator so it can size itself from
        /// AdaptiveItemSize.
        /// </summary>
        protected override TileControlLayoutItem GetNewLayoutItemCore(Rectangle bounds, TileItem item, TileItemViewInfo itemInfo, TileItemPosition position) {
            return new TileControlAdaptiveLayoutItem(this) { Bounds = bounds, Item = item, ItemInfo = itemInfo, Position = position };
        }

        protected override List<TileControlLayoutGroup> CreateLayoutInfoCore(TileItemViewInfo dragItem, TileControlDropItemInfo dropInfo) {
            bool needReleaseGraphics = false;
            // The grid calculation measures the first group's text bounds and needs a graphics
            // context. A context is added only when none exists, and only that one is released in
            // finally.
            if (ViewInfo.GInfo.Graphics == null) {
                ViewInfo.GInfo.AddGraphics(null, ViewInfo.Owner.ScaleDPI);
                needReleaseGraphics = true;
            }
            try {
                CalcAdaptiveConstrains();
            }
            finally {
                if (needReleaseGraphics) {
                    ViewInfo.GInfo.ReleaseGraphics();
                }
            }
            // The grid must be computed before the base layout, because GetItemSize and the move
            // overrides read RowCount, ColCount and AdaptiveItemSize.
            return base.CreateLayoutInfoCore(dragItem, dropInfo);
        }

        public Size MinSize {
            get {
                return ViewInfo.Owner.Properties.OptionsAdaptiveLayout.ItemMinSize;
            }
        }

        /// <summary>
        /// Every item, whatever its kind, gets the same computed cell size.
        /// </summary>
        protected override Size GetItemSize(TileControlLayoutItem item) {
            return AdaptiveItemSize;
        }

        private void CalcAdaptiveConstrains() {
            int itemCount = GetItemsCount();
            // With no visible items the previous grid values are kept.
            if (itemCount == 0) return;
            int groupCount = GetGroupCount();

            // While dragging, the previous adaptive calculator's grid is reused unchanged, so the
            // cell size and counts stay fixed for the whole drag.
            if (ViewInfo.Owner.Handler.State == TileControlHandlerState.DragMode) {
                TileControlAdaptiveCalculator prevCalculator = ViewInfo.PrevCalculator as TileControlAdaptiveCalculator;
                if (prevCalculator != null) {
                    RowCount = prevCalculator.RowCount;
                    ColCount = prevCalculator.ColCount;
                    AdaptiveItemSize = prevCalculator.AdaptiveItemSize;
                    return;
                }
            }

            Point start = ViewInfo.GetStartPoint();
            // The content height is measured from the point that the first group's CalcTextBounds
            // returns, not from the raw start point.
            if (ViewInfo.Groups.Count > 0) {
                Rectangle tempRect = Rectangle.Empty;
                start = ViewInfo.Groups[0].CalcTextBounds(start, ref tempRect);
            }
            Size content = CalcContentSize(start);

            // Each count is at least 1, so a content area smaller than MinSize still yields a 1×1
            // grid and no division by zero further down.
            int maxCols = Math.Max(CalcItemsFit(content.Width, MinSize.Width), 1);
            int maxRows = Math.Max(CalcItemsFit(content.Height, MinSize.Height), 1);

            int cols = maxCols;
            int rows = maxRows;
            
            // Only with several visible groups laid out horizontally does the count account for
            // groups occupying whole columns; otherwise the plain item total is used.
            ItemCountCalculator calc = 
                groupCount > 1 && ViewInfo.IsHorizontal ?
                new ItemCountCalculatorGrouped(itemCount, GetItemCountInLargestGroup(), ViewInfo.Groups) : new ItemCountCalculator(itemCount);
            
            calc.UpdateItemCount(cols, rows);
            
            // Shrinks the larger dimension until the grid no longer exceeds the needed count.
            // Example: 5 items with maxCols 4 and maxRows 3 gives 4x3, then 3x3, then 2x3, then
            // 2x2 = 4 < 5. Columns are then bumped back to 3, which gives 2 rows by 3 columns.
            if (rows * cols > calc.ItemCount) {
                while (rows * cols > calc.ItemCount) {
                    if (rows > cols) rows--;
                    else cols--;
                    calc.UpdateItemCount(cols, rows);
                }
                // Overshooting below the needed count is undone by adding one column, capped at
                // maxCols.
                if (rows * cols < calc.ItemCount) {
                    cols++;
                    cols = Math.Min(cols, maxCols);
                }
            }
            
            RowCount = rows;
            ColCount = cols;

            // Subtracts the gaps between cells, then divides the rest evenly. Example: width 500,
            // indent 10, cols 3 gives (500 − 20) / 3 = 160. The fraction is truncated by the int
            // cast.
            float fCols = content.Width - (cols - 1) * ViewInfo.IndentBetweenItems;
            float fRows = content.Height - (rows - 1) * ViewInfo.IndentBetweenItems;
            fCols /= cols;
            fRows /= rows;

            AdaptiveItemSize = new Size((int)fCols, (int)fRows);
            // Clears stickyPositions so that values added during the next layout pass start from
            // empty.
            stickyPositions.Clear();
        }
        /// <summary>
        /// Counts the cells of size itemSpace that fit with an indent between each pair, so k cells
        /// need k·itemSpace + (k−1)·indent. Example: total 500, item 100, indent 10 steps through
        /// 390, 280, 170 and 60, which gives 4 (4 cells need 430; 5 would need 540).
        /// </summary>
        private int CalcItemsFit(int totalSpace, int itemSpace) {
            if (totalSpace < itemSpace) return 0;
            if (totalSpace == itemSpace) return 1;
            int countItems = 0;
            while (totalSpace >= itemSpace) {
                totalSpace -= ViewInfo.IndentBetweenItems;
                totalSpace -= itemSpace;
                countItems++;
            }
            return countItems;
        }

        /// <summary>
        /// The height runs from the start point down to the bottom of the groups' content bounds.
        /// The width is the full content width.
        /// </summary>
        private Size CalcContentSize(Point startPt) {
            int bottom = ViewInfo.GroupsContentBounds.Bottom;
            int height = bottom - startPt.Y;   
            
            int width = ViewInfo.GroupsContentBounds.Width;
            return new Size(width, height);
        }

        /// <summary>
        /// Counts only visible items in visible groups, matching what the layout places.
        /// </summary>
        protected virtual int GetItemsCount() {
            int count = 0;
            foreach (var groupInfo in ViewInfo.Groups) {
                if (groupInfo.Group.Visible) {
                    count += groupInfo.GetVisibleItemsCount();
                } 
            }
            return count;
        }

        /// <summary>
        /// Holds ItemCount, the number of cells the grid has to provide. This base version ignores
        /// cols and rows and always reports the real item total.
        /// </summary>
        class ItemCountCalculator {
            public int ItemCount { get; protected set; }
            protected int RealItemCount { get; set; }
            public ItemCountCalculator(int realItemCount) {
                RealItemCount = realItemCount;
            }

            public virtual void UpdateItemCount(int cols, int rows) {
                this.ItemCount = RealItemCount;
            }
        }

        /// <summary>
        /// With several horizontal groups, each group occupies whole columns, so its item count is
        /// rounded up to a multiple of the row count.
        /// </summary>
        class ItemCountCalculatorGrouped : ItemCountCalculator {
            protected int MaxItemCount { get; set; }
            protected IEnumerable<TileLordeNorInfo> Groups { get; set; }
            public ItemCountCalculatorGrouped(int realItemCount, int maxItemCount, IEnumerable<TileLordeNorInfo> groups)
                : base(realItemCount) {
                    MaxItemCount = maxItemCount;
                    Groups = groups;
            }

            public override void UpdateItemCount(int cols, int rows) {
                this.ItemCount = Calc(cols, rows);
            }

            private int Calc(int cols, int rows) {
                int itemsCount = 0;
                // A single row holds every item in sequence, and a single column needs only as
                // many rows as the largest group.
                if (rows == 1) return RealItemCount;
                if (cols == 1) return MaxItemCount;
                foreach (var groupInfo in Groups) {
                    if (groupInfo.Group.Visible) {
                        int count = groupInfo.GetVisibleItemsCount();
                        // The largest group and groups that already match the row count are not
                        // rounded. Example: rows 3 with groups of 7, 2 and largest 8 gives 9 + 3 +
                        // 8 = 20.
                        if (count > 0 && count != MaxItemCount && count != rows) {
                            if (count > rows) {
                                int mod = count % rows;
                                if (mod > 0) {
                                    count += rows - mod;
                                }
                            } else {
                                count = rows;
                            }
                        }
                        itemsCount += count;
                    }
                }
                return itemsCount;
            }
        }


        protected virtual int GetGroupCount() {
            int count = 0;
            foreach (var groupInfo in ViewInfo.Groups) {
                if (groupInfo.Group.Visible) {
                    count++;
                }
            }
            return count;
        }

        /// <summary>
        /// Returns 0 when no group is visible.
        /// </summary>
        protected virtual int GetItemCountInLargestGroup() {
            int count = 0;
            foreach (var groupInfo in ViewInfo.Groups) {
                if (groupInfo.Group.Visible) {
                    count = Math.Max(count, groupInfo.GetVisibleItemsCount());
                }
            }
            return count;
        }

        /// <summary>
        /// Horizontal flow: the position moves down one cell plus indent. When the column changes
        /// or this is the last item, it moves sideways by one cell width (leftward for
        /// right-to-left) and back to the group's start Y.
        /// </summary>
        protected internal override void MovePositionHorizontal(TileGroupLayoutInfo info, TileControlLayoutItem item, TileControlLayoutItem nextItem) {
            AddStickyPosition(item.Bounds.X);
            MovePositionHorizontalCore(info, item, nextItem);
            if (GroupColumnHasChanged(info) || nextItem == null) {
                // No indent is added after the last item, so the group ends flush with its last
                // column.
                int space = nextItem == null ? 0 : ViewInfo.IndentBetweenItems;
                if (ViewInfo.IsRightToLeft) {
                    info.ColumnX = info.ColumnX - (AdaptiveItemSize.Width + space); 
                    info.Location = new Point(info.Location.X - (AdaptiveItemSize.Width + space), info.StartLocation.Y);
                } else {
                    info.ColumnX = info.ColumnX + (AdaptiveItemSize.Width + space); 
                    info.Location = new Point(info.Location.X + (AdaptiveItemSize.Width + space), info.StartLocation.Y);
                }
                return;
            } else {
                info.Location = new Point(info.ColumnX, info.Location.Y + AdaptiveItemSize.Height + ViewInfo.IndentBetweenItems);
            }
        }
        /// <summary>
        /// Advances Row and wraps to the next GroupColumn at row 0 once RowCount rows are filled.
        /// It does nothing for the last item, so the final position stays on that item.
        /// </summary>
        protected internal override void MovePositionHorizontalCore(TileGroupLayoutInfo info, TileControlLayoutItem item, TileControlLayoutItem nextItem) {
            if (nextItem == null || item == null) return;
            info.PrevItemPosition.Assign(info.ItemPosition);
            if (info.ItemPosition.Row + 1 >= RowCount) {
                info.ItemPosition.GroupColumn++;
                info.ItemPosition.Row = 0;
            } else info.ItemPosition.Row++;

        }
        /// <summary>
        /// The gap between groups is a single item indent, taken leftward in right-to-left layouts.
        /// </summary>
        protected override void MoveNextGroupHorizontal(ref Point location) {
            if (ViewInfo.IsRightToLeft) {
                location.X -= ViewInfo.IndentBetweenItems;
            } else {
                location.X += ViewInfo.IndentBetweenItems;
            }
        }
        /// <summary>
        /// Vertical flow: items go left to right, with ColumnWidth summing widths plus indents and
        /// BottomY tracking the lowest edge. After the last item or a full row, MaxColumnWidth
        /// keeps the widest row and the next row starts one indent below BottomY.
        /// </summary>
        protected override void MovePositionVertical(TileGroupLayoutInfo info, TileControlLayoutGroup group, TileControlLayoutItem item, TileControlLayoutItem nextItem) {
            AddStickyPosition(item.Bounds.Y);
            info.PrevItemPosition = info.ItemPosition.Clone();
            info.ColumnWidth += item.Bounds.Width;
            info.BottomY = Math.Max(info.BottomY, item.Bounds.Bottom);
            if (nextItem == null || CanStartNewRowVertical(info, group, item, nextItem)) {
                info.MaxColumnWidth = Math.Max(info.ColumnWidth, info.MaxColumnWidth);
                info.ColumnWidth = 0;
                info.ItemPosition.GroupColumn = 0;
                info.ItemPosition.Row++;
                info.Location = new Point(info.StartLocation.X, info.BottomY + ViewInfo.IndentBetweenItems);
            } else {
                if (ViewInfo.IsRightToLeft) {
                    info.Location = new Point(info.Location.X - item.Bounds.Width - ViewInfo.IndentBetweenItems, info.Location.Y);
                } else {
                    info.Location = new Point(info.Location.X + item.Bounds.Width + ViewInfo.IndentBetweenItems, info.Location.Y);
                }
                info.ColumnWidth += ViewInfo.IndentBetweenItems;
                info.ItemPosition.GroupColumn++;
            }
        }

        /// <summary>
        /// A row is full once it holds ColCount items, regardless of the items themselves.
        /// </summary>
        protected override bool CanStartNewRowVertical(TileGroupLayoutInfo info, TileControlLayoutGroup group, TileControlLayoutItem item, TileControlLayoutItem nextItem) {
            return info.ItemPosition.GroupColumn + 1 == ColCount;
        }

        /// <summary>
        /// Hit-testing uses the adaptive cell size. The base Column is folded into GroupColumn at
        /// two per base group column. Example: base GroupColumn 1, Column 1 becomes GroupColumn 3,
        /// Column 0.
        /// </summary>
        protected override TileItemPosition GetPositionByPoint(Point pt, Size itemSize, Size smallItemSize, int indentBetweenItems) {
            itemSize = AdaptiveItemSize;
            TileItemPosition position = base.GetPositionByPoint(pt, itemSize, smallItemSize, indentBetweenItems);
            position.GroupColumn = position.GroupColumn * 2 + position.Column;
            position.Column = 0;
            return position;
        }

        /// <summary>
        /// Returns the last item of the matching column (highest Row) in horizontal mode, or of the
        /// matching row (highest GroupColumn) in vertical mode. Returns null when there is no group
        /// or no match.
        /// </summary>
        public override TileItemViewInfo GetNearestItemByPosition(TileItemPosition pos) {
            if (pos.GroupInfo == null) return null;
            TileItemViewInfo nearestItem = null;
            foreach (var item in pos.GroupInfo.Items) {
                if (ViewInfo.IsHorizontal) {
                    if (item.Position.GroupColumn == pos.GroupColumn) {
                        if (nearestItem == null) nearestItem = item;
                        else nearestItem = item.Position.Row > nearestItem.Position.Row ? item : nearestItem;
                    }
                } else {
                    if (item.Position.Row == pos.Row) {
                        if (nearestItem == null) nearestItem = item;
                        else nearestItem = item.Position.GroupColumn > nearestItem.Position.GroupColumn ? item : nearestItem;
                    }
                }
            }
            return nearestItem;
        }
        /// <summary>
        /// Adaptive drop info carries an InsertAfter flag already decided by the view info; any
        /// other drop info falls back to the base rule.
        /// </summary>
        protected override bool GetDragItemInsertAfter(TileControlDropItemInfo input) {
            TileControlAdaptiveDropItemInfo item = input as TileControlAdaptiveDropItemInfo;
            if (item == null) return base.GetDragItemInsertAfter(input);
            return item.InsertAfter;            
        }
    }
    /// <summary>
    /// A layout item whose size always comes from the owning calculator's AdaptiveItemSize, not
    /// from its own item info.
    /// </summary>
    public class TileControlAdaptiveLayoutItem : TileControlLayoutItem {
        public TileControlAdaptiveCalculator Calculator { get; private set; }
        public TileControlAdaptiveLayoutItem(TileControlAdaptiveCalculator calculator) {
            Calculator = calculator;
        }
        public override void LayoutItem(TileGroupLayoutInfo info) {
            Bounds = new Rectangle(CalcLocation(info), Calculator.AdaptiveItemSize);
        }
        public override void LayoutItemVertical(Point point) {
            Bounds = new Rectangle(point, Calculator.AdaptiveItemSize);
        }
        protected override Point CalcLocation(TileGroupLayoutInfo info) {
            // In right-to-left layouts info.Location is the item's right edge, so the cell width
            // is subtracted to get its left edge.
            if (ControlInfo.IsRightToLeft) {
                return new Point(info.Location.X - Calculator.AdaptiveItemSize.Width, info.Location.Y);
            } else {
                return info.Location;
            }
        }
    }
}
