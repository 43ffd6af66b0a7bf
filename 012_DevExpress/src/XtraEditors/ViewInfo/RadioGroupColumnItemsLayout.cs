/*
 * Places radio group items in a grid filled column by column. CalcColumnsParams derives Columns
 * and ItemsPerColumn from Item.Columns or from how many MinItemHeight rows fit in ItemsRect.
 * CalcItemsInfo then creates an item view info per item, positions it with GetItemBounds and has
 * RadioPainter measure glyph and caption while a shared Graphics is held. With column auto-sizing,
 * ApplyColumnsAutoSize narrows each column to its widest item. CalcContentSize reports a preferred
 * size from the same counts.
 */
namespace DevExpress.XtraEditors.ViewInfo {
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors.Repository;
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    public class RadioGroupColumnItemsLayout : RadioGroupItemsLayoutBase {
        public RadioGroupColumnItemsLayout(RadioLordeNorInfo viewInfo) : base(viewInfo) {
            // Stays -1 until CalcColumnsParams runs, and GetItemsPerColumn returns it as is.
            ItemsPerColumn = -1;
            Columns = 1;
        }
        public int ItemsPerColumn { get; private set; }
        public int Columns { get; private set; }
        public override void Calculate() {
            CalcColumnsParams();
            CalcItemsInfo();
        }
        protected void CalcColumnsParams() {
            if (Item.Columns > 0) {
                Columns = Math.Min(Item.Columns, Item.Items.Count);
            }
            else {
                // Counts how many MinItemHeight rows fit vertically, e.g. a height of 70 with
                // MinItemHeight 20 gives 3.
                int maxColumnsCount = ViewInfo.ItemsRect.Height / ViewInfo.MinItemHeight;
                // If not even one row fits, each item gets its own column.
                if (maxColumnsCount == 0) {
                    Columns = Item.Items.Count;
                    ItemsPerColumn = 1;
                    return;
                }
                // Ceiling division: 7 items with 3 fitting rows give 7/3 = 2, and 2*3 < 7 bumps it
                // to 3 columns.
                Columns = Item.Items.Count / maxColumnsCount;
                if (Columns * maxColumnsCount < Item.Items.Count)
                    Columns ++;
            }
            // Zero occurs with no items; 1 keeps the later divisions by Columns valid.
            if (Columns == 0) Columns = 1;
            if(AutoSizeRows) {
                // The item count (at least 1) capped by the rows that fit. It can be 0 when none
                // fit, which GetItemBounds and ApplyColumnsAutoSize check.
                ItemsPerColumn = Math.Min(Math.Max(1, Item.Items.Count), ViewInfo.ItemsRect.Height / ViewInfo.MinItemHeight);
            } else {
                // Even spread rounded up: 7 items in 3 columns give (7+2)/3 = 3 per column.
                ItemsPerColumn = (Item.Items.Count + Columns - 1) / Columns;
            }
        }
        protected virtual void CalcItemsInfo() {
            ViewInfo.GInfo.AddGraphics(null, ViewInfo.OwnerControl?.ScaleDPI);
            try {
                CalcItemsInfoCore();
                // Runs after the core pass because it needs the caption and glyph rectangles the
                // painter measured.
                if(AutoSizeColumns) {
                    ApplyColumnsAutoSize();
                }
            }
            finally {
                ViewInfo.GInfo.ReleaseGraphics();
            }
        }
        protected virtual void ApplyColumnsAutoSize() {
            if(ItemsPerColumn == 0) {
                return;
            }
            // The column of item i is i / ItemsPerColumn, so this length covers every column.
            int[] widths = new int[ViewInfo.ItemsInfo.Count / ItemsPerColumn + 1];
            int oldColumn, offset;
            for(int i = 0; i < widths.Length; i++) {
                widths[i] = 0;
            }
            for(int i = 0; i < ViewInfo.ItemsInfo.Count; i++) {
                var item = (RadioGroupItemViewInfo)ViewInfo.ItemsInfo[i];
                // The needed width runs from the item's near edge to the farther edge of its
                // caption or glyph, plus ColumnIndent, mirrored for right-to-left.
                var width = ViewInfo.RightToLeft ? item.Bounds.Right - Math.Min(item.CaptionRect.Left, item.GlyphRect.Left) + ColumnIndent : Math.Max(item.CaptionRect.Right, item.GlyphRect.Right) - item.Bounds.X + ColumnIndent;
                var column = i / ItemsPerColumn;
                widths[column] = Math.Max(widths[column], width);
            }
            oldColumn = 0;
            offset = ViewInfo.RightToLeft ? ViewInfo.ItemsRect.Right : ViewInfo.ItemsRect.Left;
            for(int i = 0; i < ViewInfo.ItemsInfo.Count; i++) {
                var item = (RadioGroupItemViewInfo)ViewInfo.ItemsInfo[i];
                var column = i / ItemsPerColumn;
                // Each column starts where the previous one ends: left-to-right widths 80 and 60
                // from Left 10 place column 1 at 90.
                if(column != oldColumn) {
                    if(ViewInfo.RightToLeft) { offset -= widths[oldColumn]; }
                    else { offset += widths[oldColumn]; }
                    oldColumn = column;
                }
                // This is how far the near edge moves; it is applied to caption and glyph so they
                // keep their place in the resized item.
                var localOffset = ViewInfo.RightToLeft ? -(item.Bounds.Right - offset) : offset - item.Bounds.Left;
                var x = ViewInfo.RightToLeft ? offset - widths[column] : offset;
                item.Bounds = new Rectangle(x, item.Bounds.Y, widths[column], item.Bounds.Height);
                item.CaptionRect = new Rectangle(item.CaptionRect.X + localOffset, item.CaptionRect.Y, item.CaptionRect.Width, item.CaptionRect.Height);
                item.GlyphRect = new Rectangle(item.GlyphRect.X + localOffset, item.GlyphRect.Y, item.GlyphRect.Width, item.GlyphRect.Height);
            }
        }
        protected virtual void CalcItemsInfoCore() {
            int count = 0;
            int columnIndex = 0;
            for (int itemIndex = 0; itemIndex < Item.Items.Count; itemIndex++) {
                RadioGroupItemViewInfo itemInfo = ViewInfo.CreateItemInfo(Item.Items[itemIndex]);
                itemInfo.ColumnIndex = columnIndex;
                if (ViewInfo.SelectedIndex == itemIndex) {
                    itemInfo.CheckState = CheckState.Checked;
                    itemInfo.Focused = ViewInfo.Focused;
                }
                // The Graphics is attached only while the painter measures.
                itemInfo.Graphics = ViewInfo.GInfo.Graphics;
                itemInfo.Bounds = GetItemBounds(itemIndex);
                ViewInfo.RadioPainter.CalcObjectBounds(itemInfo);
                itemInfo.Graphics = null;
                ViewInfo.UpdateItemState(itemInfo, itemIndex);
                // Items are appended in item order, and ApplyColumnsAutoSize derives columns from
                // this index.
                ViewInfo.ItemsInfo.Add(itemInfo);
                if (++count == ItemsPerColumn) {
                    columnIndex++;
                    count = 0;
                }
            }
        }
        protected bool AutoSizeRows {
            get { return ViewInfo.AutoSizeRows; }
        }
        protected bool AutoSizeColumns {
            get { return ViewInfo.AutoSizeColumns; }
        }
        protected int ColumnIndent {
            get { return ViewInfo.ColumnIndent; }
        }
        protected virtual Rectangle GetItemBounds(int itemIndex) {
            if (ItemsPerColumn == 0) return Rectangle.Empty;
            // With 3 items per column, index 7 is column 2, row 1.
            int trueColumnNumber = itemIndex / ItemsPerColumn;
            int trueRowNumber = itemIndex - trueColumnNumber * ItemsPerColumn;
            Rectangle itemsRect = ViewInfo.ItemsRect;
            int positionX;
            if (ViewInfo.RightToLeft) {
                positionX = itemsRect.Right - (trueColumnNumber + 1) * (itemsRect.Width / Columns);
                if (AutoSizeColumns) positionX -= itemsRect.Width / Columns - itemsRect.Width;
            }
            else {
                positionX = itemsRect.Left + trueColumnNumber * (itemsRect.Width / Columns);
            }
            // With AutoSizeColumns the box first spans the whole width; ApplyColumnsAutoSize later
            // sets its X and width.
            int maxWidth = AutoSizeColumns ? itemsRect.Width : itemsRect.Width / Columns;
            if (AutoSizeRows) {
                int positionY = itemsRect.Top + trueRowNumber * ViewInfo.MinItemHeight;
                return new Rectangle(positionX, positionY, maxWidth, ViewInfo.MinItemHeight);
            }
            else {
                int positionY = itemsRect.Top + trueRowNumber * (itemsRect.Height / ItemsPerColumn);
                var bounds = new Rectangle(positionX, positionY, maxWidth, itemsRect.Height / ItemsPerColumn);
                // Taller cells are shrunk to MinItemHeight and centred: a height of 90 over 3 rows
                // gives 30, so a 20-high item moves down 5.
                if (bounds.Height > ViewInfo.MinItemHeight) {
                    bounds.Y += (bounds.Height - ViewInfo.MinItemHeight) / 2;
                    bounds.Height = ViewInfo.MinItemHeight;
                }
                return bounds;
            }
        }
        public override Size CalcContentSize(Graphics g) {
            // Recomputes the layout first whenever the derived Columns differs from Item.Columns.
            if (Columns != Item.Columns) {
                ViewInfo.CalcViewInfo(g);
            }
            Size size;
            if (Columns == 0 || Columns == 1 || ViewInfo.InplaceType != DevExpress.Utils.InplaceType.Standalone)
                size = CalcContentSizeSingleColumn(g);
            else
                size = CalcContentSizeMultipleColums(g);
            return new Size(size.Width + ViewInfo.Padding.Horizontal, size.Height + ViewInfo.Padding.Vertical);
        }
        protected virtual Size CalcContentSizeMultipleColums(Graphics g) {
            Size itemSize = Size.Empty;
            itemSize = ViewInfo.CalcMaxItemSize();
            // Every cell takes the largest item's size: 100x20 in 3 columns of 4 rows gives
            // 300x80.
            return new Size(itemSize.Width * Columns, itemSize.Height * ItemsPerColumn);
        }
        protected virtual Size CalcContentSizeSingleColumn(Graphics g) {
            Size size = ViewInfo.CalcMaxItemSize();
            // Standalone stacks items vertically, while in-place places them in a row.
            if (ViewInfo.InplaceType == DevExpress.Utils.InplaceType.Standalone)
                size.Height = size.Height * Item.Items.Count;
            else
    size.Width = size.Width * Item.Items.Count; 
            return size;
        }
        public override int GetItemsPerColumn() {
            return ItemsPerColumn;
        }
    }
}
