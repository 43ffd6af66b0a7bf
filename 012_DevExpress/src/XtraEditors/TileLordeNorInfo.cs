/*
 * Holds the per-group view state of a tile control. TileLordeNorInfo links itself to its group and
 * builds its item view infos from the calculator's matching layout group. It then computes the
 * group's bounds, caption placement, hit testing, offsets and the decision to break a row or group
 * column, and LayoutGroup copies the calculator's results onto each item.
 * TileItemViewInfoCollection keeps the items in order and finds grid neighbours by stepping
 * through the list and checking Position. TileGroupRowCountHelper estimates a group's row count
 * from the item sizes. TileGroupLayoutInfo carries the running position while a group is laid out.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Layout;

namespace DevExpress.XtraEditors {
    /// <summary>
    /// Mutable cursor used while a group is laid out: the group's start point, the current column's
    /// x and width, the running location, the lowest y reached, and the current and previous item
    /// positions. The constructor creates both positions, so they start out non-null.
    /// </summary>
    public class TileGroupLayoutInfo {
        public TileGroupLayoutInfo() {
            this.ItemPosition = new TileItemPosition();
            this.PrevItemPosition = new TileItemPosition();
        }
        public Point StartLocation { get; set; }
        public int ColumnX { get; set; }
        public int ColumnWidth { get; set; }
        public Point Location { get; set; }
        public int BottomY { get; set; }
        public int MaxColumnWidth { get; set; }       
        public TileItemPosition ItemPosition;
        public TileItemPosition PrevItemPosition;
    }

    public class TileLordeNorInfo {
        /// <summary>
        /// Created lazily by the Items property. GetHasVisibleItems and GetVisibleItemsCount read
        /// this field directly and return false or 0 while it is still null, without creating it.
        /// </summary>
        TileItemViewInfoCollection items;        
        public TileItemViewInfoCollection Items { 
            get {
                if(items == null) items = CreateItemsCollection();
                return items;
            }
        }
        public TileGroup Group { get; private set; }
        public TileControlViewInfo ControlInfo { get; protected internal set; }
        public TileLordeNorInfo(TileGroup group): this(group, null) {}
        /// <summary>
        /// Registers itself as the group's GroupInfo before building items, so every item view info
        /// that CreateItems links points back to this instance. ControlInfo may be null here, in
        /// which case GetLayoutGroup falls back to the group control's view info.
        /// </summary>
        public TileLordeNorInfo(TileGroup group, TileControlViewInfo controlInfo) {
            this.Group = group;
            this.Group.GroupInfo = this;
            this.ControlInfo = controlInfo;
            this.StringInfo = new StringInfo();
            CreateItems();
        }
        public virtual bool ShouldDrawDragItemPlacement {
            // True only in design mode, while an item is being dragged, this group is empty, and
            // the drop target is this group with insertion into it.
            get { return ControlInfo.DragItem != null && Group.Items.Count == 0 &&
                        Group.Control.IsDesignMode && ControlInfo.DropInfo != null && 
                        ControlInfo.DropInfo.GroupInfo == this && ControlInfo.DropInfo.InsertIntoGroup;
            }
        }
        /// <summary>
        /// Matches calculator groups to this Group by reference and skips null entries. Returns
        /// null when no group matches.
        /// </summary>
        protected TileControlLayoutGroup GetLayoutGroup() {
            TileControlViewInfo info = ControlInfo != null ? ControlInfo : Group.Control.ViewInfo;
            foreach(TileControlLayoutGroup gr in info.Calculator.Groups) {
                if(gr != null && gr.Group == this.Group) 
                    return gr;                
            }
            return null;
        }
        /// <summary>
        /// Takes each layout item's view info from the control's cache and cross-links the layout
        /// item, the tile item and the view info to this group, in layout order. When there is no
        /// layout group, the method returns before Items is ever created.
        /// </summary>
        protected virtual void CreateItems() {
            TileControlLayoutGroup gr = GetLayoutGroup();
            if(gr == null) return;
            foreach(TileControlLayoutItem item in gr.Items) {                
                TileItemViewInfo itemInfo = item.Item.Control.ViewInfo.GetItemFromCache(item.Item);
                item.ItemInfo = itemInfo;                
                itemInfo.GroupInfo = this;
                itemInfo.Item.ItemInfo = itemInfo;
                // Cached view infos that are not ready have their appearance cleared; ready ones
                // keep theirs.
                if(!itemInfo.IsReady) itemInfo.ClearAppearance();
                this.Items.Add(itemInfo);
            }
        }        
        /// <summary>
        /// A group with zero width, zero height and no items counts as visible. Any other group is
        /// visible when its TotalBounds intersect the control's bounds.
        /// </summary>
        public virtual bool IsVisible { get {
            if(Bounds.Width == Bounds.Height)
                if(Bounds.Height == 0 && Items.Count == 0)
                    return true;
            return ControlInfo.Bounds.IntersectsWith(TotalBounds); 
        }}
        /// <summary>
        /// A group cannot be drawn without an owner. Design mode draws every group, empty ones
        /// included, while at run time at least one item must have Visible set.
        /// </summary>
        public virtual bool CheckCanDraw() {
            ITileControl owner = ControlInfo?.Owner;
            if(owner == null)
                return false;
            if(owner.IsDesignMode)
                return true;
            return GetHasVisibleItems();
        }
        bool GetHasVisibleItems() {
            if(items == null) return false;
            int count = items.Count;
            for(int i = 0; i < count; i++)
                if(items[i].Item.Visible) return true;
            return false;
        }
        protected virtual TileItemViewInfoCollection CreateItemsCollection() {
            return new TileItemViewInfoCollection(this);
        }
        public Rectangle Bounds { get; internal set; }
        //added for designer support
        public virtual Rectangle DesignTimeBounds {
            // Example: Bounds (10,10,100,50) becomes (6,6,108,58).
            get { return Rectangle.Inflate(Bounds, 4, 4);}
        }
        protected virtual Rectangle InteractionBounds {
            get { return TotalBounds; }
        }
        public virtual Rectangle HitTestBounds {
            get { return TotalBounds; }
        }
        /// <summary>
        /// Starts from Bounds, or from DesignTimeBounds in design mode. The rectangle is passed to
        /// CalcTotalGroupBounds only when group text is shown.
        /// </summary>
        public Rectangle TotalBounds { 
            get {
                Rectangle bounds = Bounds;
                if(Group != null && Group.Control != null && Group.Control.IsDesignMode) 
                    bounds = this.DesignTimeBounds;
                if(!ControlInfo.ShowGroupText) return bounds;
                return ControlInfo.CalcTotalGroupBounds(this, bounds);
            } 
        }
        /// <summary>
        /// Bounds grown on every side by half the indent between groups. With an indent of 20,
        /// (100,0,200,300) becomes (90,-10,220,320). An odd indent loses a pixel to integer
        /// division.
        /// </summary>
        public Rectangle OuterBounds {
            get {
                Rectangle res = Bounds;
                res.Inflate(ControlInfo.IndentBetweenGroups / 2, ControlInfo.IndentBetweenGroups / 2);
                return res;
            }
        }
        /// <summary>
        /// Centre of Bounds, using integer division: (0,0,101,51) gives (50,25).
        /// </summary>
        public Point Origin {
            get {
                return new Point(Bounds.X + (Bounds.Width / 2), Bounds.Y + (Bounds.Height / 2));
            }
        }
        public StringInfo StringInfo { get; set; }
        public Size HtmlTextAvailableSize { get; set; }
        public Rectangle TextBounds { get; protected internal set; }
        protected virtual AppearanceObject GetAppearance() {
            return null;
        }
        /// <summary>
        /// Places the caption at start and returns the point where items begin. When text is shown,
        /// start moves down by GroupTextHeight plus GroupTextToItemsIndent; for example, start
        /// (0,0) with a height of 20 and an indent of 8 returns (0,28). Otherwise start is returned
        /// unchanged and textBounds is empty. In right-to-left mode, start is the caption's right
        /// edge and the rectangle extends leftward from it.
        /// </summary>
        protected internal virtual Point CalcTextBounds(Point start, ref Rectangle textBounds) {
            if(ControlInfo.ShowGroupText) {
                if(ControlInfo.AllowHtmlGroupText) {
                    // HTML text is measured within HtmlTextAvailableSize, so that size must be set
                    // before this call. The measured string is then moved to textBounds' location.
                    StringInfo = ControlInfo.GetGroupHtmlStringInfo(Group.Text, new Rectangle(Point.Empty, HtmlTextAvailableSize), GetAppearance());
                    Rectangle b = ((StringInfoBase)StringInfo).Bounds;
                    if(ControlInfo.IsRightToLeft)
                        textBounds = new Rectangle(new Point(start.X - HtmlTextAvailableSize.Width, start.Y), new Size(HtmlTextAvailableSize.Width, b.Height));
                    else
                        textBounds = new Rectangle(start, b.Size);
                    start.Y += ControlInfo.GroupTextHeight + ControlInfo.GroupTextToItemsIndent;
                    ((StringInfoBase)StringInfo).SetLocation(textBounds.Location);
                }
                else {
                    // Plain text takes its measured width but always uses the fixed
                    // GroupTextHeight, whatever its measured height.
                    Size textSize = new Size(ControlInfo.AppearanceGroupText.CalcTextSize(ControlInfo.GInfo.Cache, Group.Text, 0).ToSize().Width, ControlInfo.GroupTextHeight);
                    if(ControlInfo.IsRightToLeft)
                        textBounds = new Rectangle(new Point(start.X - textSize.Width, start.Y), textSize);
                    else
                        textBounds = new Rectangle(start, textSize);
                    start.Y += ControlInfo.GroupTextHeight + ControlInfo.GroupTextToItemsIndent;
                }
            }
            else textBounds = Rectangle.Empty;
            return start;
        }

        /// <summary>
        /// In design mode the immediate predecessor is returned even if it is hidden; at run time
        /// hidden items are skipped going backward. Returns null for the first item and for an item
        /// that is not in the collection.
        /// </summary>
        protected TileItemViewInfo GetPrevItem(TileItemViewInfo current) {
            int index = Items.IndexOf(current);
            //while designing one need to process invisible items
            if(Group.Control.IsDesignMode) {
                if(index <= 0) return null;
                return Items[index - 1];
            }
            for(int i = index - 1; i >= 0; i--) {
                if(Items[i].Item.Visible) return Items[i];
            }
            return null;
        }
        /// <summary>
        /// Unlike GetPrevItem, this ignores visibility and design mode.
        /// </summary>
        protected TileItemViewInfo GetNextItem(TileItemViewInfo current) {
            int index = Items.IndexOf(current);
            if(index < 0 || index + 1 >= Items.Count) return null;
            return Items[index + 1];
        }
        protected virtual bool ShouldStartNewRow(TileGroupLayoutInfo info, TileItemViewInfo itemInfo) {
            if(ControlInfo.IsVertical) 
                return ShouldStartNewRowVertical(info, itemInfo);
            else return ShouldStartNewRowHorizontal(info, itemInfo);
        }
        /// <summary>
        /// With ColumnCount 0, the row breaks when the item, placed after the previous item plus
        /// the indent, would pass the content's right edge. Otherwise columns already used in the
        /// row are counted, with large items taking two. With ColumnCount 4 and three small items
        /// in the row, a large item breaks (3+2&gt;4) and a small one does not (3+1).
        /// </summary>
        protected virtual bool ShouldStartNewRowVertical(TileGroupLayoutInfo info, TileItemViewInfo itemInfo) {
            if(ControlInfo.Owner.Properties.ColumnCount == 0) {
                TileItemViewInfo prev = GetPrevItem(itemInfo);
                if(prev == null) return false;
                return prev.Bounds.Right + ControlInfo.IndentBetweenItems + itemInfo.Bounds.Width > ControlInfo.ContentBounds.Right;
            }
            int colCount = CalcFilledColumnCount(info.ItemPosition.Row, itemInfo);
            int shouldAdd = ControlInfo.IsLargeItem(itemInfo.Item) ? 2 : 1;
            return colCount + shouldAdd > ControlInfo.Owner.Properties.ColumnCount;
        }
        /// <summary>
        /// Walks backward from itemInfo, adding 1 per item or 2 per large item, and stops at the
        /// first item in another row. Only the run directly before itemInfo is counted.
        /// </summary>
        protected virtual int CalcFilledColumnCount(int row, TileItemViewInfo itemInfo) {
            int result = 0;
            int index = Items.IndexOf(itemInfo);
            for(int i = index - 1; i >= 0; i--) {
                if(Items[i].Position.Row != row)
                    break;
                result += ControlInfo.IsLargeItem(Items[i].Item) ? 2 : 1;
            }
            return result;
        }
        /// <summary>
        /// A new row starts when the current column is 2, when a large item would go into column 1,
        /// or when the previous item is large.
        /// </summary>
        protected virtual bool ShouldStartNewRowHorizontal(TileGroupLayoutInfo info, TileItemViewInfo itemInfo) {
            TileItemViewInfo prev = GetPrevItem(itemInfo);
            if(info.ItemPosition.Column == 2) return true;
            if(info.ItemPosition.Column == 1 && ControlInfo.IsLargeItem(itemInfo.Item)) 
                return true;
            if(prev != null && ControlInfo.IsLargeItem(prev.Item)) 
                return true;
            return false;
        }
        /// <summary>
        /// Only a row break can start a new group column, and never at the very start, when the row
        /// is 0 and there is no previous row count. The item moves when its bottom row reaches the
        /// smaller of RowCount and AvailableRowCount: at row 2, an item one row high moves when the
        /// limit is 3, since 2+1&gt;=3.
        /// </summary>
        protected virtual bool ShouldStartNewGroupColumn(TileGroupLayoutInfo info, TileItemViewInfo itemInfo) {
            if(!ShouldStartNewRow(info, itemInfo)) return false;
            int prevRowCount = GetPrevItem(itemInfo) != null ? GetPrevItem(itemInfo).RowCount : 0; 
            int currRow = info.ItemPosition.Row;
            if (currRow <= 0 && prevRowCount <= 0) return false;

            int thisItemBottom = currRow + itemInfo.RowCount;
            bool shouldPlaceInNextColumn = thisItemBottom >= Math.Min(ControlInfo.Owner.Properties.RowCount, ControlInfo.AvailableRowCount);
            return shouldPlaceInNextColumn;
        }
        /// <summary>
        /// The caption is tested first and takes priority, and points outside InteractionBounds are
        /// ignored. Items are tested in order, against DropBounds when CheckDropBounds is set and
        /// against Bounds otherwise. The first item hit sets ItemInfo and gets a drop-down check.
        /// </summary>
        protected internal virtual void CalcHitInfo(TileControlHitInfo hitInfo) {
            if(hitInfo.ContainsSet(TextBounds, TileControlHitTest.GroupCaption)) return;
            if(!InteractionBounds.Contains(hitInfo.HitPoint)) return;
            foreach(TileItemViewInfo item in Items) {
                if(!item.ShouldProcessItem) continue;
                Rectangle boundsCopas = hitInfo.CheckDropBounds ? item.DropBounds : item.Bounds;
                if(hitInfo.ContainsSet(boundsCopas, TileControlHitTest.Item)) {
                    hitInfo.ItemInfo = item;
                    CalcDropDownHitInfo(item, hitInfo);
                    return ;
                }
            }
        }
        /// <summary>
        /// Does nothing here; it is a virtual hook for drop-down hit detection.
        /// </summary>
        protected internal virtual void CalcDropDownHitInfo(TileItemViewInfo itemInfo, TileControlHitInfo hitInfo) {
        }
        /// <summary>
        /// Shifts the caption rectangle by the delta. When HTML text is allowed, the measured
        /// string is shifted by the same delta, so the text stays where it is drawn.
        /// </summary>
        protected virtual void MakeTextBoundsOffset(int deltaX, int deltaY) {
            this.TextBounds = new Rectangle(this.TextBounds.X + deltaX, this.TextBounds.Y + deltaY, this.TextBounds.Width, this.TextBounds.Height);
            if(ControlInfo.AllowHtmlGroupText) {
                Point point = ((StringInfoBase)StringInfo).Bounds.Location + new Size(deltaX, deltaY);
                ((StringInfoBase)StringInfo).SetLocation(point);
            }
        }
        /// <summary>
        /// Moves the group, its processed items and its caption by one delta. Items that are not
        /// processed keep their old bounds.
        /// </summary>
        protected internal virtual void MakeOffset(int deltaX, int deltaY) {
            this.Bounds = new Rectangle(this.Bounds.X + deltaX, this.Bounds.Y + deltaY, this.Bounds.Width, this.Bounds.Height);
            foreach(TileItemViewInfo itemInfo in Items) {
                if(itemInfo.ShouldProcessItem) itemInfo.MakeOffset(deltaX, deltaY);
            }
            MakeTextBoundsOffset(deltaX, deltaY);
        }
        /// <summary>
        /// Feeds each processed item's size fraction and RowCount into the helper, using the
        /// owner's orientation and ColumnCount, and returns the helper's total.
        /// </summary>
        protected internal virtual int CalcBestRowCount() {
            TileGroupRowCountHelper calc = new TileGroupRowCountHelper(Group.Groups.Owner.Properties.Orientation, Group.Groups.Owner.Properties.ColumnCount);
            foreach(TileItemViewInfo info in Items) {
                if(!info.ShouldProcessItem) continue;
                float space = TileGroupRowCountHelper.GetSpaceValue(info);
                calc.Add(space, info.RowCount);
            }                
            return calc.RowCount;
        }
        /// <summary>
        /// Clips the caption width to the group's width, or in vertical orientation to the content
        /// area. Empty text bounds or a null ControlInfo leave it unchanged.
        /// </summary>
        protected internal virtual void UpdateTextWidth() {
            Rectangle r = this.TextBounds;
            Size s = r.Size;
            if(s.IsEmpty || ControlInfo == null) return;
            // Right-to-left mode keeps the right edge and moves X right by the amount trimmed:
            // text (300,0,150,20) limited to a width of 100 becomes (350,0,100,20).
            if(ControlInfo.IsRightToLeft) {
                r = this.Bounds;
                int width = r.Width;                
                if(ControlInfo.Owner != null && ControlInfo.Owner.Properties.Orientation == Orientation.Vertical) {
                    r = ControlInfo.ContentBounds;
                    int l = r.Width;                    
                    r = ControlInfo.ContentBounds;
                    int l1 = r.Right;                    
                    r = this.TextBounds;
                    int r1 = r.Right;                    
                    // Content width minus the gap from the text's right edge to the content's
                    // right edge, which is the span from the content's left edge to the text's
                    // right edge.
                    width = l - (l1 - r1);
                }
                r = this.TextBounds;
                int newWidth = Math.Min(r.Width, width);
                r = this.TextBounds;
                int rInt = r.Width - newWidth;
                r = this.TextBounds;
                int newX = r.X + rInt;
                r = this.TextBounds;
                int newY = r.Y;
                r = this.TextBounds;
                int newWH = r.Height;
                this.TextBounds = new Rectangle(newX, newY, newWidth, newWH);
                return;
            }
            // Left-to-right mode keeps X and trims the right side. In vertical orientation, the
            // limit is the distance from the text's left edge to the content's right edge.
            r = this.Bounds;
            int w = r.Width;
            if(ControlInfo.Owner != null && ControlInfo.Owner.Properties.Orientation == Orientation.Vertical) {
                r = ControlInfo.ContentBounds;
                int xWidth = r.Right;
                r = this.TextBounds;
                w = xWidth - r.X;
            }
            r = this.TextBounds;
            int l2 = r.X;
            r = this.TextBounds;
            int lY = r.Y;
            r = this.TextBounds;
            int wd = Math.Min(r.Width, w);
            r = this.TextBounds;
            int ht = r.Height;
            this.TextBounds = new Rectangle(l2, lY, wd, ht);
        }
        /// <summary>
        /// Copies the calculator's results: the group and caption bounds, and a cloned position for
        /// each item. Ready view infos are shifted by the difference from their old location, so an
        /// item at (10,10) whose new bounds start at (30,15) moves by (20,5). All other view infos
        /// are laid out from scratch in their new bounds.
        /// </summary>
        public virtual void LayoutGroup(TileControlLayoutCalculator calculator, TileControlLayoutGroup group) {
            this.Bounds = group.Bounds;
            this.TextBounds = group.TextBounds;            
            foreach(TileControlLayoutItem item in group.Items) {
                item.ItemInfo.Position = item.Position.Clone();                
                if(item.ItemInfo.IsReady) {                    
                    int dx = item.Bounds.X - item.ItemInfo.Bounds.X;
                    int dy = item.Bounds.Y - item.ItemInfo.Bounds.Y;
                    item.ItemInfo.MakeOffset(dx, dy);
                } else {
                    item.ItemInfo.LayoutItem(item.Bounds);
                }
            }            
        }
        /// <summary>
        /// In design mode this follows ShowGroupText alone. At run time the caption also needs
        /// non-empty group bounds.
        /// </summary>
        public virtual bool CanDrawCaption {
            get { 
                if(ControlInfo.Owner.IsDesignMode) return ControlInfo.ShowGroupText;
                if(ControlInfo.ShowGroupText)
                    return !this.Bounds.Size.IsEmpty;
                return false;
            }
        }
        protected internal void OnVisibilityChanged() { 
            ResetItemsHover();
        }
        void ResetItemsHover() { 
            if(Items.Count < 1) return;
            foreach(TileItemViewInfo item in this.Items) 
            {
                item.ResetHover();
            }
        }
        /// <summary>
        /// Counts items whose Item has Visible set; returns 0 while the collection has not been
        /// created.
        /// </summary>
        protected internal virtual int GetVisibleItemsCount() {
            int res = 0;
            if(items == null) return res;
            foreach(TileItemViewInfo info in this.Items)
                if(info.Item.Visible) res++;
            return res;
        }
    }
    /// <summary>
    /// Ordered list of a group's item view infos. The neighbour lookups below step by list index
    /// and then check Position fields.
    /// </summary>
    public class TileItemViewInfoCollection: CollectionBase {
        public TileLordeNorInfo GroupInfo { get; private set;}
        public TileItemViewInfoCollection(TileLordeNorInfo groupInfo) {
            GroupInfo = groupInfo;
        }
        public int Add(TileItemViewInfo item) { return List.Add(item); }
        public void Insert(int index, TileItemViewInfo item) { List.Insert(index, item); }
        public void Remove(TileItemViewInfo item) { List.Remove(item); }
        public int IndexOf(TileItemViewInfo item) { return List.IndexOf(item); }
        public void Contains(TileItemViewInfo item) { List.Contains(item); }
        public TileItemViewInfo this[int index] {
            get { return (TileItemViewInfo)List[index]; }
            set { List[index] = value; }
        }
        /// <summary>
        /// Column 0 items and large items have no left neighbour. For any other item, the previous
        /// entry in the list is returned.
        /// </summary>
        public TileItemViewInfo GetItemFromLeft(TileItemViewInfo item) {
            if(item.Position.Column == 0 || item.IsLarge) return null;
            int index = IndexOf(item);
            return this[index - 1];
        }
        /// <summary>
        /// Row 0 has nothing above. Otherwise it steps back one entry, then back one more if that
        /// entry is in the same row, then back one more if that entry's column is greater than
        /// subColumn.
        /// </summary>
        public TileItemViewInfo GetItemFromTop(TileItemViewInfo item, int subColumn) {
            if(item.Position.Row == 0) return null;
            int index = IndexOf(item) - 1;
            if(item.Position.Row == this[index].Position.Row) index--;
            if(this[index].Position.Column > subColumn) index--;
            if(index < 0) return null;
            return this[index];
        }
        /// <summary>
        /// Steps forward one entry, then past one entry in the same row, then past one entry whose
        /// column is less than subColumn. It returns null whenever the index runs past the end.
        /// </summary>
        public TileItemViewInfo GetItemFromBottom(TileItemViewInfo item, int subColumn) {
            int index = IndexOf(item) + 1;
            if(index >= this.Count) return null;
            if(this[index].Position.Row == item.Position.Row) index++;
            if(index >= this.Count) return null;
            if(this[index].Position.Column < subColumn) index++;
            if(index >= this.Count) return null;
            return this[index];
        }
        /// <summary>
        /// Only a small item outside column 1 can have a right neighbour, and only when the next
        /// entry is in column 1.
        /// </summary>
        public TileItemViewInfo GetItemFromRight(TileItemViewInfo item) {
            if(item.IsLarge || item.Position.Column == 1) return null;
            int index = IndexOf(item) + 1;
            if(index >= Count || this[index].Position.Column != 1) return null;
            return this[index];
        }
        /// <summary>
        /// Linear search on Row, GroupColumn and Column that returns the first match, or null.
        /// </summary>
        public TileItemViewInfo GetItem(int row, int column, int subColumn) {
            foreach(TileItemViewInfo item in this) {
                if(item.Position.Row == row && item.Position.GroupColumn == column && item.Position.Column == subColumn) return item;
            }
            return null;
        }
        /// <summary>
        /// Returns the first item in list order whose Bounds contain the point.
        /// </summary>
        public virtual TileItemViewInfo GetItemByPoint(Point pt) {
            foreach(TileItemViewInfo item in this) if(item.Bounds.Contains(pt)) return item;
            return null;
        }
    }
    /// <summary>
    /// Estimates a group's row count from item size fractions fed in one by one. Horizontal mode
    /// tracks two fill slots, FirstSpace and SecondSpace, each of which is full at 1. Vertical mode
    /// counts the cells used in the current row against colCount.
    /// </summary>
    class TileGroupRowCountHelper {
        public TileGroupRowCountHelper(Orientation orientation, int colCount) {
            this.orientation = orientation;
            this.colCount = colCount;
        }
        int colCount;
        Orientation orientation;
        public int RowCount { get; set; }
        int countInRow;                
        float FirstSpace { get; set; }
        float SecondSpace { get; set; }
        public void Add(float itemSpace, int delta) {
            if(orientation == Orientation.Horizontal) {
                AddHorizontal(itemSpace, delta);
                return;
            }
            AddVertical(itemSpace);
        }
        /// <summary>
        /// Four small items (0.25 each) with delta 1: the first raises FirstSpace to 0.25, and
        /// because 0.25-0.25 is 0 it adds a row; the next three fill FirstSpace to 1 without adding
        /// rows. A fifth item goes into SecondSpace. A large item (2) at the start overflows both
        /// slots, adds delta once and resets them.
        /// </summary>
        void AddHorizontal(float itemSpace, int delta) {
            if(FirstSpace + itemSpace > 1) {
                if(SecondSpace + itemSpace > 1) {
                    RowCount += delta;
                    SecondSpace = 0;
                    if(itemSpace < 2)
                        FirstSpace = itemSpace;
                    else FirstSpace = 0;
                    
                } else {
                    SecondSpace += itemSpace;
                    if(SecondSpace >= 1) {
                        SecondSpace = 0;
                        FirstSpace = 0;
                    }
                }
            } else FirstSpace += itemSpace;
            if(FirstSpace - itemSpace == 0) RowCount += delta;
        }
        /// <summary>
        /// With one column, every item adds a row. Otherwise a row starts on the first item or when
        /// an item does not fit. Large items take two cells, and a full row resets the count. With
        /// colCount 3, small, small, large: the first item starts row 1, and the large one
        /// (2+2&gt;3) starts row 2 and uses 2 cells.
        /// </summary>
        void AddVertical(float itemSpace) {
            if(colCount == 1) {
                RowCount++;
                return;
            }
            if(countInRow == 0 || countInRow + itemSpace > colCount) {
                countInRow = 0;
                RowCount++;
            }
            if(countInRow + itemSpace > colCount) RowCount++;
            countInRow++;
            if(itemSpace > 1) countInRow++;
            if(countInRow >= colCount) countInRow = 0;
        }
        /// <summary>
        /// Size fractions: Small is 0.25, Medium is 1, and any other size is 2.
        /// </summary>
        protected internal static float GetSpaceValue(TileItemViewInfo itemInfo) {
            switch(itemInfo.Item.ItemSize) {
                case TileItemSize.Small: return 0.25f;
                case TileItemSize.Medium: return 0.25f * 4;
                default: return 0.25f * 8;
            }
        }
    }
}
