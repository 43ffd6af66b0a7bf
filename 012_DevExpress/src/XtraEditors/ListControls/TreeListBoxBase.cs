/*
 * Implements an abstract checked list box that shows its items as a tree, with each item indented
 * by its level and expandable items getting an open/close button. Derived classes supply the walk
 * over visible indices, expand state, levels and expand toggling. The view info lays out rows by
 * walking visible indices from TopIndex, and the painter draws the expand button after the base
 * item. A left click on that button is routed to OnChangeExpand. The nested search provider
 * compiles search text into a predicate over per-level values and hands it to ApplySearch. Scroll
 * annotations take their data from checks, selection, search results or focus, each filtered to
 * visible indices.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Data.Helpers;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Behaviors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.ListControls
{
    [ToolboxItem(false)]
    public abstract class TreeListBoxBase : CheckedListBoxControl, IBehaviorPropertiesFilter
    {
        /// <summary>
        /// A shared empty index sequence that derived classes can return when nothing is visible.
        /// </summary>
        protected static readonly IEnumerable<int> EmptyIndices;
        /// <summary>
        /// The annotation set AttachScrollAnnotations uses when no type is passed; FocusedItem is
        /// not in it and must be requested explicitly.
        /// </summary>
        const ScrollAnnotationType DefaultScrollAnnotations = ScrollAnnotationType.CheckMarks | ScrollAnnotationType.Selection | ScrollAnnotationType.FindResults;
        /// <summary>
        /// Runs once before the first use of the type, so the scroll annotation source is
        /// registered before any AttachScrollAnnotations call.
        /// </summary>
        static TreeListBoxBase()
        {
            EmptyIndices = EmptyArray<int>.Instance;
            ScrollAnnotationsBehaviorSourceForTreeListBox.Register();
        }
        protected internal abstract IEnumerable<int> GetVisibleIndices(IEnumerable<int> indices);
        /// <summary>
        /// Yields visible indices going forward; the first value yielded is itemIndex itself,
        /// because GetNextVisibleItem and CalcItemsInfo both treat it as the starting row.
        /// </summary>
        protected internal abstract IEnumerator<int> GetVisibleIndices(int itemIndex);
        /// <summary>
        /// Same as GetVisibleIndices(int), but walks backward; used for upward navigation and for
        /// counting the rows that fit above a bottom item.
        /// </summary>
        protected internal abstract IEnumerator<int> GetVisibleIndicesInverted(int itemIndex);
        protected internal abstract bool IsExpandable(object item);
        protected internal abstract bool GetItemExpanded(object item);
        /// <summary>
        /// The nesting depth used to indent an item; CreateItemInfo multiplies it by the expand
        /// button width plus indent.
        /// </summary>
        protected internal abstract int GetExpandLevel(object item, int index);
        /// <summary>
        /// Toggles the item's expand state; the result is returned from the item's mouse-down
        /// handler in place of the base handling.
        /// </summary>
        protected internal abstract bool OnChangeExpand(object item);
        /// <summary>
        /// An enumerator that yields nothing, for derived overrides of the enumerator-returning
        /// abstract methods.
        /// </summary>
        protected static IEnumerator<int> NoIndices { get { yield break; } }
        /// <summary>
        /// Walks |delta| visible steps forward or backward and returns the index reached, or the
        /// last one yielded if the walk ends early. Example: going forward from 5 with visible
        /// sequence 5,7,8,10 and delta 2: count goes 2→1 at 5, 1→0 at 7, then is 0 at 8, so 8 is
        /// returned. With delta 0 the inverted walk returns its first element.
        /// </summary>
        protected internal override int GetNextVisibleItem(int itemIndex, int delta)
        {
            int count = Math.Abs(delta);
            using (IEnumerator<int> indices = delta > 0 ?
                GetVisibleIndices(itemIndex) :
                GetVisibleIndicesInverted(itemIndex))
            {
                while (indices.MoveNext())
                {
                    itemIndex = indices.Current;
                    if (count-- == 0)
                        return itemIndex;
                }
                return itemIndex;
            }
        }
        /// <summary>
        /// Lets derived classes report that an index must be replaced: they return true with the
        /// substitute in value. The base leaves every index unchanged.
        /// </summary>
        protected internal virtual bool EnsureVisibleIndex(int index, out int value)
        {
            value = index;
            return false;
        }
        protected sealed override void ActivateDataSource()
        {
            base.ActivateDataSource();
            // Annotations are not refreshed during loading, since ItemCount and indices may still
            // change.
            if (!IsLoading) UpdateScrollAnnotations();
        }
        [Browsable(false)]
        protected internal void OnVisualUpdateRequired()
        {
            // Skips all layout work while disposing or while updates are locked.
            if (IsDisposing || IsLockUpdate) return;
            // Captures whether a vertical scroll bar was needed before the layout pass, so scroll
            // bars are rebuilt only when that need actually changes.
            bool needVScroll = ViewInfo.IsNeededVScroll;
            LayoutChangedCore(true);
            // Runs after LayoutChangedCore so that replaced indices are applied to the fresh
            // layout.
            EnsureVisibleIndexes();
            if (needVScroll != ViewInfo.IsNeededVScroll) UpdateScrollBars();
            UpdateScrollAnnotations();
        }
        /// <summary>
        /// Replaces TopIndex and the focused index when EnsureVisibleIndex asks for it. If either
        /// was replaced, or the selected index needs replacing, it drops the hot item and clears
        /// the selection. Because of the short-circuit, SelectedIndex is not checked once top or
        /// focus has moved.
        /// </summary>
        protected void EnsureVisibleIndexes()
        {
            int index;
            bool backToIndex = false;
            if (EnsureVisibleIndex(TopIndex, out index))
            {
                SetTopIndexCore(index);
                backToIndex = true;
            }
            if (EnsureVisibleIndex(ViewInfo.FocusedItemIndex, out index))
            {
                ViewInfo.SetFocusedItemIndexCore(index);
                Handler.ControlState.SetFocusedItemIndexCore(index);
                backToIndex = true;
            }
            if (backToIndex || EnsureVisibleIndex(SelectedIndex, out index))
            {
                ViewInfo.SetHotItemIndexCore(-1);
                // The clear is wrapped in BeginUpdate and closed with CancelUpdate rather than
                // EndUpdate.
                SelectedIndices.BeginUpdate();
                SelectedIndices.Clear();
                SelectedIndices.CancelUpdate();
            }
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]    
        public sealed override bool MultiColumn { get { return false; } set { } }
        protected override BaseStyleControlViewInfo CreateViewInfo()
        {
            return new TreeListBoxViewInfo(this);
        }
        protected override BaseControlPainter CreatePainter()
        {
            return new TreeListBoxPainter();
        }
        /// <summary>
        /// Checked by the search provider before it calls ApplySearch.
        /// </summary>
        protected internal virtual bool CanSearch { get { return DataAdapterReady; } }
        /// <summary>
        /// A null predicate means clear the search; the base ignores both cases.
        /// </summary>
        protected internal virtual void ApplySearch(Func<object, bool> predicate) { }
        /// <summary>
        /// Supplies the text a search field reads for a given level; SearchDescriptor.GetValue
        /// calls it. The default ignores the level and uses ToString, so a null component throws.
        /// </summary>
        protected internal virtual object GetLevelValue(int level, object component)
        {
            return component.ToString();
        }
        public void AttachScrollAnnotations(ScrollAnnotationType type = DefaultScrollAnnotations)
        {
            ScrollAnnotationsBehaviorSourceForTreeListBox.Attach(this, type);
        }
        /// <summary>
        /// Answers whether data exists for one annotation type; any type not listed here returns
        /// false.
        /// </summary>
        protected internal virtual bool HasScrollAnnotationsData(ScrollAnnotationType type)
        {
            // for derived owners consider overriding the IBehaviorPropertiesFilter implementation
            // @see DevExpress.XtraEditors.Behaviors.ScrollAnnotationsBehaviorSourceForTreeListBox.DefaultFilter
            if (type == ScrollAnnotationType.CheckMarks) return HasChecks();
            if (type == ScrollAnnotationType.FindResults) return HasSearchResult();
            if (type == ScrollAnnotationType.Selection) return HasSelection();
            if (type == ScrollAnnotationType.FocusedItem) return HasFocus();
            return false;
        }
        /// <summary>
        /// Returns the visible indices to mark for a type, or null when there is no data for it or
        /// the type is not handled.
        /// </summary>
        protected internal virtual IEnumerable<int> GetScrollAnnotationsData(ScrollAnnotationType type)
        {
            // for derived owners consider overriding the IBehaviorPropertiesFilter implementation
            // @see DevExpress.XtraEditors.Behaviors.ScrollAnnotationsBehaviorSourceForTreeListBox.DefaultFilter
            if (type == ScrollAnnotationType.CheckMarks && HasChecks()) return GetChecks();
            if (type == ScrollAnnotationType.FindResults && HasSearchResult()) return GetSearchResult();
            if (type == ScrollAnnotationType.Selection && HasSelection()) return GetSelection();
            if (type == ScrollAnnotationType.FocusedItem && HasFocus()) return GetFocus();
            return null;
        }
        protected virtual bool HasChecks() { return CheckedIndices.Count > 0; }
        protected virtual bool HasSearchResult () { return HasSearchResults; }
        protected virtual bool HasSelection() { return SelectedIndices.Count > 0; }
        /// <summary>
        /// Focus is marked only when there are items, the control or a child has focus, and at
        /// least one row is laid out.
        /// </summary>
        protected virtual bool HasFocus() { return ItemCount > 0 && ContainsFocus && ViewInfo.VisibleItemsCount > 0; }
        /// <summary>
        /// Sorts checked indices ascending before filtering them to visible ones, so annotations
        /// come in list order.
        /// </summary>
        protected virtual IEnumerable<int> GetChecks() { return GetVisibleIndices(CheckedIndices.OrderBy(x => x)); }
        protected virtual IEnumerable<int> GetSearchResult() { return GetVisibleIndices(SearchResults); }
        protected virtual IEnumerable<int> GetSelection() { return GetVisibleIndices(SelectedIndices.OrderBy(x => x)); }
        /// <summary>
        /// An iterator, so the focused index is read lazily when the sequence is enumerated, not
        /// when GetFocus is called.
        /// </summary>
        protected virtual IEnumerable<int> GetFocus() { yield return GetVisibleIndex(ViewInfo.FocusedItemIndex); }
        /// <summary>
        /// Both filter members defer to the annotation source's default filter; derived owners
        /// change behavior by reimplementing these.
        /// </summary>
        bool IBehaviorPropertiesFilter.AllowProperty(BehaviorProperties properties, string propertyName) { return ScrollAnnotationsBehaviorSourceForTreeListBox.DefaultFilter.AllowProperty(properties, propertyName); }
        bool IBehaviorPropertiesFilter.ShowProperty(BehaviorProperties properties, string propertyName) { return ScrollAnnotationsBehaviorSourceForTreeListBox.DefaultFilter.ShowProperty(properties, propertyName); }
        /// <summary>
        /// Overridden as a no-op.
        /// </summary>
        protected override void UpdateBindingManager() { }
        /// <summary>
        /// Turns search control queries into a predicate over items. Each level name becomes a
        /// string column whose value comes from GetLevelValue. These column descriptors are
        /// compiled once, in the constructor, for reuse by every query.
        /// </summary>
        protected sealed class SearchControlProvider : ListBoxCriteriaProvider
        {
            readonly CriteriaCompilerDescriptor searchDescriptors;
            readonly string[] levels;
            readonly List<IDataColumnInfo> searchColumns = new List<IDataColumnInfo>();
            readonly FindSearchParser parser = new FindSearchParser();
            public SearchControlProvider(TreeListBoxBase listBox, string[] levels) : base(listBox)
            {
                this.levels = levels;
                // Column i reads level i, so the order of the levels array fixes which depth each
                // name refers to.
                for (int i = 0; i < levels.Length; i++) searchColumns.Add(new SearchDescriptor(listBox, i, levels[i]));
                var descriptors = new PropertyDescriptor[searchColumns.Count];
                // The cast holds because SearchDescriptor derives from PropertyDescriptor.
                for (int i = 0; i < descriptors.Length; i++) descriptors[i] = (PropertyDescriptor)searchColumns[i];
                searchDescriptors = CriteriaCompilerDescriptor.Get(new PropertyDescriptorCollection(descriptors));
            }
            protected override string[] GetColumns() { return levels; }
            protected sealed override FindSearchParserResults CalcResultCore(SearchControlQueryParamsEventArgs args)
            {
                return parser.Parse(args.SearchText, GetSearchColumns(args));
            }
            List<IDataColumnInfo> GetSearchColumns(SearchControlQueryParamsEventArgs args)
            {
                // A null column list searches every level. Otherwise only levels whose FieldName
                // matches a string entry are kept; non-string entries and unknown names are
                // dropped, and the levels order is preserved.
                if (args.SearchColumns == null) return searchColumns;
                var names = new HashSet<string>(args.SearchColumns.OfType<string>());
                return new List<IDataColumnInfo>(searchColumns.Where(x => names.Contains(x.FieldName)));
            }
            /// <summary>
            /// Always returns null: filtering happens through ApplySearch on the box rather than
            /// through a criteria operator. Nothing is applied when CanSearch is false.
            /// </summary>
            protected sealed override CriteriaOperator CalcActiveCriteriaOperatorCore(SearchControlQueryParamsEventArgs args, FindSearchParserResults result)
            {
                var box = (TreeListBoxBase)listBox;
                if (box.CanSearch)
                {
                    // Empty or null search text clears the search by passing a null predicate.
                    if (string.IsNullOrEmpty(result.SourceText)) { box.ApplySearch(null); return null; }
                    // With a single parsed field, the column names are narrowed to that field's
                    // column.
                    if (result.FieldCount == 1) result.ColumnNames = new FindColumnInfo[] { result.Fields[0].Column };

                    var criteria = DxFtsContainsHelperAlt.Create(result, args.FilterCondition, exactMatch: false);
                    // Compiled against searchDescriptors, so every field lookup inside the
                    // predicate goes through GetLevelValue for the matching level.
                    var predicate = CriteriaCompiler.ToUntypedPredicate(criteria, searchDescriptors);
                    box.ApplySearch(predicate);
                }
                return null;
            }
            /// <summary>
            /// A read-only string column bound to one level; SetValue and ResetValue do nothing,
            /// and values are never serialized.
            /// </summary>
            sealed class SearchDescriptor : PropertyDescriptor, IDataColumnInfo
            {
                readonly int level;
                readonly TreeListBoxBase listBox;
                internal SearchDescriptor(TreeListBoxBase listBox, int level, string name) : base(name, null)
                {
                    this.level = level;
                    this.listBox = listBox;
                }
                public sealed override Type ComponentType
                {
                    get { return typeof(object); }
                }
                public sealed override Type PropertyType
                {
                    get { return typeof(string); }
                }
                public sealed override string DisplayName
                {
                    get { return Name; }
                }
                public sealed override object GetValue(object component)
                {
                    return listBox.GetLevelValue(level, component);
                }
                public sealed override bool IsReadOnly
                {
                    get { return true; }
                }
                public sealed override bool ShouldSerializeValue(object component)
                {
                    return false;
                }
                public sealed override bool CanResetValue(object component)
                {
                    return false;
                }
                public sealed override void ResetValue(object component)
                {
                }
                public sealed override void SetValue(object component, object value)
                {
                }
                /// <summary>
                /// FieldName equals the level name, which is what GetSearchColumns matches against.
                /// </summary>
                string IDataColumnInfo.FieldName { get { return Name; } }
                Type IDataColumnInfo.FieldType { get { return typeof(string); } }
                string IDataColumnInfo.Caption { get { return Name; } }
                List<IDataColumnInfo> IDataColumnInfo.Columns { get { return null; } }
                DataControllerBase IDataColumnInfo.Controller { get { return null; } }
                string IDataColumnInfo.UnboundExpression { get { return null; } }
            }
        }
        protected class TreeListBoxViewInfo : CheckedListBoxViewInfo
        {
            /// <summary>
            /// The painter is created lazily. The cached expand size is cleared whenever the
            /// painter is replaced, so both stay in step with the look and feel.
            /// </summary>
            ObjectPainter expandPainter;  Size? expandSizeCached;
            public TreeListBoxViewInfo(TreeListBoxBase listBox) : base(listBox) { }
            new TreeListBoxBase OwnerControl { get { return base.OwnerControl as TreeListBoxBase; } }
            /// <summary>
            /// The first access calls UpdatePainters, which also refreshes the base painters.
            /// </summary>
            public ObjectPainter ExpandPainter { get { if (expandPainter == null) UpdatePainters(); return expandPainter; } }
            public Size ExpandSize { get { if (!expandSizeCached.HasValue) expandSizeCached = CalcExpandSize(); return expandSizeCached.Value; } }
            /// <summary>
            /// Measures the open/close button's minimum size with a temporary graphics cache, which
            /// is released in finally even if measuring throws.
            /// </summary>
            private Size CalcExpandSize()
            {
                GraphicsCache graphics = GInfo.AddGraphicsCache(null, OwnerControl?.ScaleDPI);
                try
                {
                    var toInfo = new OpenCloseButtonInfoArgs(graphics);
                    return ExpandPainter.CalcObjectMinBounds(toInfo).Size;
                }
                finally { GInfo.ReleaseGraphics(); }
            }
            protected sealed override void UpdatePainters()
            {
                base.UpdatePainters();
                // A new look and feel produces a new expand painter, and that resets the cached
                // expand size.
                UpdateExpandPainter(base.OwnerControl.LookAndFeel);
            }
            void UpdateExpandPainter(UserLookAndFeel lookAndFeel)
            {
                expandPainter = LookAndFeelPainterHelper.GetPainter(lookAndFeel, lookAndFeel.ActiveStyle).OpenCloseButton;
                expandSizeCached = null;
            }
            /// <summary>
            /// The expand button counts as a hit even though it can lie outside itemInfo.Bounds,
            /// which CreateItemInfo may shift past the indent. Items that cannot expand keep empty
            /// button bounds, which contain no point.
            /// </summary>
            protected sealed override bool HasItemAtPoint(Point pt, ItemInfo itemInfo)
            {
                if (itemInfo is TreeItemInfo treeItemInfo)
                {
                    if (treeItemInfo.ExpandArgs.Bounds.Contains(pt)) return true;
                }
                return itemInfo.Bounds.Contains(pt);
            }
            /// <summary>
            /// Clears the cached item sizes and the tooltip flag, and marks the view info not ready
            /// so the next layout recalculates everything.
            /// </summary>
            internal void ResetItemSizesCacheAndUpdate()
            {
                itemSizesCache.Clear();
                toolTipInfoCalculated = false;
                IsReady = false;
            }
            /// <summary>
            /// Lays out rows by walking visible indices from TopIndex, each placed below the
            /// previous one. It stops at the first empty bounds.
            /// </summary>
            protected sealed override void CalcItemsInfo()
            {
                itemsInfo.Clear();
                using (IEnumerator<int> visibleIndexes = OwnerControl.GetVisibleIndices(OwnerControl.TopIndex))
                {
                    // Rectangle.Empty has Bottom 0, so the first row gets 0 as its starting
                    // position.
                    Rectangle prevBounds = Rectangle.Empty;  int itemIndex = 0;
                    while (visibleIndexes.MoveNext())
                    {
                        itemIndex = visibleIndexes.Current;
                        prevBounds = CalcItemBounds(itemIndex, prevBounds.Bottom);
                        if (prevBounds.IsEmpty) break;
                        itemsInfo.Add(itemIndex, CalcItemInfo(prevBounds, itemIndex));
                    }
                }
            }
            protected internal sealed override int GetVisibleIndex(int index)
            {
                return OwnerControl.GetVisibleIndex(index);
            }
            protected internal sealed override int GetIndex(int visibleIndex)
            {
                return OwnerControl.GetIndex(visibleIndex);
            }
            protected internal sealed override int CalcVisibleItemCountFromBottom(int itemIndex)
            {
                using (var visibleIndexes = OwnerControl.GetVisibleIndicesInverted(itemIndex))
                    return CalcVisibleItemCountCore(visibleIndexes);
            }
            /// <summary>
            /// Adds row heights until they exceed ContentRect.Height and returns how many rows fit
            /// completely, never less than 1. Example: rows of 20 in a height of 50 give 20 and 40
            /// (2 rows), then 60 &gt; 50, so the result is 2. An empty walk returns 1.
            /// </summary>
            private int CalcVisibleItemCountCore(IEnumerator<int> visibleIndices)
            {
                int itemCount = 0, height = 0;
                while (visibleIndices.MoveNext())
                {
                    height += CalcItemHeightForScroll(visibleIndices.Current);
                    if (height > ContentRect.Height)
                        return Math.Max(1, itemCount);
                    itemCount++;
                }
                return Math.Max(1, itemCount);
            }
            protected internal sealed override int CalcVisibleItemCount(int itemIndex)
            {
                using (var visibleIndexes = OwnerControl.GetVisibleIndices(itemIndex))
                    return CalcVisibleItemCountCore(visibleIndexes);
            }
            /// <summary>
            /// A cached size wins. Otherwise the width is the content width and the height comes
            /// from CalcItemHeightForScroll, stored only when cacheItemSize is set.
            /// </summary>
            protected sealed override Size CalcItemSize(int itemIndex, bool cacheItemSize)
            {
                if (itemSizesCache.ContainsKey(itemIndex)) return (Size)itemSizesCache[itemIndex];
                Size size = new Size(ContentRect.Width, CalcItemHeightForScroll(itemIndex));
                if (cacheItemSize)
                {
                    itemSizesCache[itemIndex] = size;
                }
                return size;
            }
            /// <summary>
            /// With ItemAutoHeight, the item is measured at the content width minus horizontal
            /// padding, but the height never falls below ItemHeight. Without it, every row uses
            /// ItemHeight.
            /// </summary>
            private int CalcItemHeightForScroll(int itemIndex)
            {
                int defaultHeight = ItemHeight;
                if (OwnerControl.ItemAutoHeight)
                {
                    GraphicsCache graphics = GInfo.AddGraphicsCache(null, OwnerControl.ScaleDPI);
                    try
                    {
                        Rectangle itemRect = ContentRect;
                        int itemWidth = itemRect.Width - ListBoxItemPainter.GetHorzPadding(ListBoxItemInfoArgs);
                        return Math.Max(defaultHeight, CalcItemHeight(graphics, itemIndex, itemWidth));
                    }
                    finally { GInfo.ReleaseGraphics(); }
                }
                return defaultHeight;
            }
            protected sealed override bool CalcVScrollVisibility(Rectangle bounds)
            {
                // A TopIndex past the item count clears the cached sizes and lets the model
                // correct TopIndex before the checks below read it again.
                if (OwnerControl.TopIndex > ItemCount)
                {
                    ResetItemSizesCache();
                    OwnerControl.Model.CheckTopIndex();
                }

                // Any scrolled-down position needs the bar, since rows exist above the top.
                if (OwnerControl.TopIndex > 0)
                    return true;
                // Bounds no wider than the bar itself get no bar.
                if (bounds.Width <= ScrollInfo.VScrollWidth)
                    return false;
                // Otherwise it sums visible row heights from the first item and needs the bar as
                // soon as they exceed the available height.
                using (IEnumerator<int> visibleIndices = OwnerControl.GetVisibleIndices(0))
                {
                    int height = 0;
                    while (visibleIndices.MoveNext())
                    {
                        height += CalcItemHeightForScroll(visibleIndices.Current);
                        if (height > bounds.Height)
                            return true;
                    }
                }
                return false;
            }
            public sealed override Size CalcBestFit(Graphics g)
            {
                // Falls back to the base when there is no handle or no items.
                if (!OwnerControl.IsHandleCreated || ItemCount == 0) return base.CalcBestFit(g);
                // Height is ItemHeight times VisibleItemsCount, ignoring auto heights; the border
                // is then added around this client size.
                Rectangle clientBounds = new Rectangle(0, 0, BestColumnWidth, ItemHeight * VisibleItemsCount);
                var borderArgs = new BorderObjectInfoArgs(null, clientBounds, null);
                return BorderPainter.CalcBoundsByClientRectangle(borderArgs).Size;
            }
            protected sealed override ItemInfo CalcItemInfo(Rectangle bounds, int index)
            {
                object item = OwnerControl.GetItemValue(index);
                string text = OwnerControl.GetDrawItemText(index);
                // CreateItemInfo is sealed and always builds a TreeItemInfo, so this cast does not
                // yield null.
                var itemInfo = CreateItemInfo(bounds, item, text, index) as TreeItemInfo;
                UpdateItemStateCore(itemInfo);
                UpdateItemStateByCheck(itemInfo, itemInfo.ItemChecked);
                UpdateItemAppearance(itemInfo);
                // Set for every row, so after CalcItemsInfo it holds the bounds of the last row
                // laid out.
                BaseTextBounds = itemInfo.Bounds;
                return itemInfo;
            }
            protected sealed override ItemInfo CreateItemInfo(Rectangle bounds, object item, string text, int index)
            {
                bool rtl = OwnerControl.IsRightToLeft;
                // Example with checkAndExpandFromText 2, expandFromCheck 4, expand width 10 and
                // check width 14, for an expandable item at level 2. Then expandWidth = 14,
                // levelOffset = (10+2)*2 = 24 and totalOffset = 14+4+14+24 = 56. In left-to-right
                // layout the button starts at left+26 and ends at 36, and the check starts at
                // left+40, 4 pixels later.
                int checkAndExpandFromText = GetCheckMarkSkinIndent(CheckMarkIndent),
                    expandFromCheck = GetCheckMarkSkinIndentsBoth(CheckMarkIndent * 2),
                    expandWidth = OwnerControl.IsExpandable(item) ? ExpandSize.Width + expandFromCheck : 0,
                    levelOffset = (ExpandSize.Width + checkAndExpandFromText) * OwnerControl.GetExpandLevel(item, index),
                    totalOffset = CheckMarkSize.Width + expandFromCheck + expandWidth + levelOffset;

                // The text bounds are offset by totalOffset, past the indent, the button and the
                // check mark.
                var itemInfo = new TreeItemInfo(OwnerControl, OffsetBounds(bounds, totalOffset),
                    item, text, index, OwnerControl.GetItemCheckState(index), OwnerControl.GetItemEnabledCore(index),
                    OwnerControl.CheckStyle, OwnerControl.PictureChecked, OwnerControl.PictureUnchecked, OwnerControl.PictureGrayed);
                // When the skin defines both check mark indents, selection covers the whole row;
                // otherwise it starts after the level indent and the button.
                itemInfo.Bounds = UseFullBoundsForSelection() ? bounds : OffsetBounds(bounds, expandWidth + levelOffset);

                // The check mark is centered vertically. In right-to-left layout it is placed
                // totalOffset from the right edge.
                itemInfo.CheckArgs.Bounds = new Rectangle(
                    new Point(rtl ? bounds.Right - totalOffset : bounds.Left + checkAndExpandFromText + expandWidth + levelOffset, bounds.Top + (bounds.Height - CheckMarkSize.Height) / 2), CheckMarkSize);
                itemInfo.CheckArgs.RightToLeft = rtl;
                itemInfo.CheckArgs.LookAndFeel = OwnerControl.LookAndFeel;
                ObjectPainter.CalcObjectBoundsCache(GInfo.Cache, CheckMarkPainter, itemInfo.CheckArgs);

                // Only expandable items get button bounds; the others keep empty bounds, which
                // disables both hit testing and drawing for them.
                if (itemInfo.Expandable)
                {
                    itemInfo.ExpandArgs.Bounds = new Rectangle(new Point(
                        rtl ? bounds.Right - totalOffset + checkAndExpandFromText + expandWidth : bounds.Left + checkAndExpandFromText + levelOffset,
                        bounds.Top + (bounds.Height - ExpandSize.Height) / 2), ExpandSize);
                    itemInfo.ExpandArgs.RightToLeft = rtl;
                    // Opened reflects the current expand state, and a disabled item draws its
                    // button as disabled.
                    itemInfo.ExpandArgs.Opened = OwnerControl.GetItemExpanded(item);
                    itemInfo.ExpandArgs.State = itemInfo.Enabled ? ObjectState.Normal : ObjectState.Disabled;
                    ObjectPainter.CalcObjectBoundsCache(GInfo.Cache, ExpandPainter, itemInfo.ExpandArgs);
                }
                return itemInfo;
            }
            /// <summary>
            /// True only when the background skin element exists and defines both the check mark
            /// indent and the check-mark-to-text indent.
            /// </summary>
            bool UseFullBoundsForSelection()
            {
                SkinElement background = GetBackgroundSkinElement();
                if (background == null) return false;
                return background.Properties.ContainsProperty(CommonSkins.OptListBoxCheckMarkIndent)
                    && background.Properties.ContainsProperty(CommonSkins.OptListBoxCheckMarkToTextIndent);
            }
            internal sealed class TreeItemInfo : CheckedItemInfo
            {
                OpenCloseButtonInfoArgs expandArgsCore;
                public TreeItemInfo(TreeListBoxBase ownerControl, Rectangle bounds, object item, string text, int index,
                    CheckState checkState, bool enabled, CheckStyles checkStyle, Image pictureChecked, Image pictureUnchecked, Image pictureGrayed) :
                    base(ownerControl, bounds, item, text, index, checkState, enabled, checkStyle, pictureChecked, pictureUnchecked, pictureGrayed) { }
                TreeListBoxBase TreeListBox { get { return ListBoxControl as TreeListBoxBase; } }
                /// <summary>
                /// Only a fully checked state counts; the indeterminate state is treated as
                /// unchecked.
                /// </summary>
                public bool ItemChecked { get { return CheckArgs.CheckState == CheckState.Checked; } }
                public bool Expandable { get { return TreeListBox.IsExpandable(Item); } }
                public OpenCloseButtonInfoArgs ExpandArgs
                {
                    get
                    {
                        // Created on first access with no cache and empty bounds; CreateItemInfo
                        // fills in real bounds only for expandable items.
                        if (expandArgsCore == null)
                            expandArgsCore = new OpenCloseButtonInfoArgs(null, Rectangle.Empty, false, PaintAppearance, ObjectState.Normal);
                        return expandArgsCore;
                    }
                }
                /// <summary>
                /// A left click inside the expand button returns OnChangeExpand's result and skips
                /// the base handling, so it does not also toggle the check.
                /// </summary>
                protected internal override bool OnMouseDown(MouseEventArgs e)
                {
                    if (e.Button == MouseButtons.Left)
                    {
                        if (ExpandArgs.Bounds.Contains(e.Location))
                        {
                            return TreeListBox.OnChangeExpand(Item);
                        }
                    }
                    return base.OnMouseDown(e);
                }
            }
        }
        protected class TreeListBoxPainter : PainterCheckedListBox
        {
            /// <summary>
            /// Draws the base item first, so the expand button is painted on top of it.
            /// </summary>
            protected override void DrawItemCore(ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo, ListBoxDrawItemEventArgs e)
            {
                base.DrawItemCore(info, itemInfo, e);
                var treeItemInfo = (TreeListBoxBase.TreeListBoxViewInfo.TreeItemInfo)itemInfo;
                if (treeItemInfo.Expandable)
                {
                    // The paint cache is attached only while drawing and cleared afterwards, so
                    // the item info does not keep a cache from one paint to the next.
                    treeItemInfo.ExpandArgs.Cache = info.Cache;
                    ((TreeListBoxBase.TreeListBoxViewInfo)info.ViewInfo).ExpandPainter.DrawObject(treeItemInfo.ExpandArgs);
                    treeItemInfo.ExpandArgs.Cache = null;
                }
            }
        }
    }
}
