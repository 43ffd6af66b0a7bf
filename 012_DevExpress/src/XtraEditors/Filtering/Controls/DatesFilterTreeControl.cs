/*
 * Shows date intervals as an expandable tree of years, months and days inside a list box, and
 * hands almost every list, expand, check and search operation to the hash tree that the data
 * adapter's list source exposes. CreateDataAdapter picks a DateTime or DateOnly adapter from the
 * current template date type. Each adapter wraps the data source, which is an object array or a
 * hash tree, in a list, and passes the tree's VisualUpdateRequired event back to this control.
 * HashTree re-reads the adapter's list source on every access, so it is null whenever that list is
 * missing or of another type. Members guarded by IsValidDataSource return zero or empty index sets
 * when there is no source, while the unguarded members need a loaded tree.
 */
namespace DevExpress.XtraEditors.Filtering.Controls {
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Windows.Forms;
    using DevExpress.Data.Helpers;
    using DevExpress.Utils;
    using DevExpress.Utils.Filtering.Internal;
    using DevExpress.XtraEditors.ListControls;
    public class DatesFilterTreeControl : TreeListBoxBase {
        /// <summary>
        /// Level names passed to SearchControlProvider in CreateSearchControlProviderBase, ordered
        /// from the coarsest to the finest.
        /// </summary>
        static readonly string[] SearchLevels = new string[] { "Year", "Month", "Day" };
        [Browsable(false)]
        public IDateIntervalsHashTree HashTree {
            get {
                if(DataAdapter.ListSource is ListIDateTimeIntervalsHashTree dateTimeIntervals)
                    return dateTimeIntervals.HashTree;
                else if(DataAdapter.ListSource is ListIDateOnlyIntervalsHashTree dateOnlyIntervals)
                    return dateOnlyIntervals.HashTree;
                return null;
            }
        }
        /// <summary>
        /// Accepts a raw object array or a hash tree; any other source, including null, makes the
        /// guarded members report zero items and empty index sets.
        /// </summary>
        protected sealed override bool IsValidDataSource(object dataSource)
            => dataSource is object[] || dataSource is IDateIntervalsHashTree;
        /// <summary>
        /// Placeholder items are recognized by equality with DateHash.NotLoaded.
        /// </summary>
        protected sealed override bool IsNotLoadedItem(object item) => object.Equals(item, DateHash.NotLoaded);
        protected sealed override object GetItemDisplayValue(int index) => HashTree.GetText(index);
        protected sealed override object GetDataSourceDisplayValue(int index) => HashTree.GetText(index);
        /// <summary>
        /// Unlike the plain getter, this one checks bounds: with ItemCount 3, index 3 or -1 returns
        /// string.Empty and never reaches the tree.
        /// </summary>
        protected sealed override Func<int, object> InitializeItemDisplayValueGetter() => index => index >= 0 && index <= ItemCount - 1 ? HashTree.GetText(index) : string.Empty;
        protected sealed override Func<int, object> GetItemDisplayValueGetter() => index => HashTree.GetText(index);
        protected internal sealed override int GetVisibleItemsCount() => IsValidDataSource(DataSource) ? HashTree.VisibleCount : 0;
        /// <summary>
        /// Item indices and visible indices are two numberings translated by the tree; this method
        /// and the next have no source check and need a loaded tree.
        /// </summary>
        protected internal sealed override int GetVisibleIndex(int itemIndex) => HashTree.GetVisibleIndex(itemIndex);
        protected internal sealed override int GetIndex(int visibleIndex) => HashTree.GetIndex(visibleIndex);
        protected internal sealed override IEnumerator<int> GetVisibleIndices(int itemIndex) => IsValidDataSource(DataSource) ? HashTree.GetVisibleIndices(itemIndex) : NoIndices;
        protected internal sealed override IEnumerator<int> GetVisibleIndicesInverted(int itemIndex) => IsValidDataSource(DataSource) ? HashTree.GetVisibleIndicesInverted(itemIndex) : NoIndices;
        protected internal override IEnumerable<int> GetVisibleIndices(IEnumerable<int> indices) => IsValidDataSource(DataSource) ? HashTree.GetVisibleIndices(indices) : EmptyIndices;
        /// <summary>
        /// Falls back to the base implementation when the source is invalid, so the out value is
        /// still assigned.
        /// </summary>
        protected internal override bool EnsureVisibleIndex(int index, out int value) {
            return IsValidDataSource(DataSource) ? HashTree.EnsureVisibleIndex(index, out value) : base.EnsureVisibleIndex(index, out value);
        }
        /// <summary>
        /// Items are cast straight to DateHash, so any other item type throws InvalidCastException
        /// here and in the members that follow.
        /// </summary>
        protected internal sealed override bool IsExpandable(object item) => ((DateHash)item).IsExpandable;
        protected internal sealed override int GetExpandLevel(object item, int index) => ((DateHash)item).ExpandLevel;
        protected internal sealed override bool GetItemExpanded(object item) => HashTree.IsExpanded((DateHash)item);
        /// <summary>
        /// Acts only on the selected node, and only when it is expandable and its current state
        /// differs from the request; for example, expand=true on a node that is already expanded
        /// returns false without calling OnChangeExpand.
        /// </summary>
        protected internal sealed override bool OnExpandItem(bool expand) {
            var date = (DateHash)SelectedItem;
            if(!date.IsExpandable)
                return false;
            return HashTree.IsExpanded(date) != expand && OnChangeExpand(SelectedItem);
        }
        /// <summary>
        /// Item size caches are reset only when the tree reports a change, but scroll bars are
        /// always refreshed and the method always returns true.
        /// </summary>
        protected internal sealed override bool OnChangeExpand(object item) {
            if(HashTree.Expand((DateHash)item))
                ((TreeListBoxViewInfo)ViewInfo).ResetItemSizesCacheAndUpdate();
            UpdateScrollBars();
            return true;
        }
        /// <summary>
        /// Maps the tree's three-valued answer: null gives Indeterminate, true gives Checked, and
        /// false gives Unchecked.
        /// </summary>
        public sealed override CheckState GetItemCheckState(int index) {
            bool? value = HashTree.IsChecked(index);
            return !value.HasValue ? CheckState.Indeterminate : (value.Value ? CheckState.Checked : CheckState.Unchecked);
        }
        /// <summary>
        /// The requested state and source index are not consulted; the tree toggles the item at
        /// index.
        /// </summary>
        protected sealed override void SetItemCheckStateCore(int index, int? sourceIndex, CheckState state) => HashTree.Toggle(index);
        /// <summary>
        /// Clearing calls Reset and checking all calls ToggleAll; in both cases listeners are
        /// notified through RaiseResetItemsCheck.
        /// </summary>
        protected internal sealed override void SetItemsChecked(bool check) {
            if(!check)
                HashTree.Reset();
            else
                HashTree.ToggleAll();
            RaiseResetItemsCheck();
        }
        protected internal sealed override void InvertCheckState(bool raiseChanged) => HashTree.Invert();
        protected sealed override bool HasChecks() => IsValidDataSource(DataSource) && HashTree.HasChecks;
        /// <summary>
        /// The tree returns checked item indices, which are converted to visible indices before
        /// they are returned.
        /// </summary>
        protected sealed override IEnumerable<int> GetChecks() => IsValidDataSource(DataSource) ? GetVisibleIndices(HashTree.GetCheckedIndices()) : EmptyIndices;
        /// <summary>
        /// Search is offered only when the adapter wrapped the source in one of the two interval
        /// list types.
        /// </summary>
        protected internal sealed override bool CanSearch {
            get {
                var dateTimeIntervals = DataAdapter.ListSource as ListIDateTimeIntervalsHashTree;
                var dateOnlyIntervals = DataAdapter.ListSource as ListIDateOnlyIntervalsHashTree;
                return dateTimeIntervals != null || dateOnlyIntervals != null;
            }
        }
        protected sealed override SearchControlProviderBase CreateSearchControlProviderBase()
            => new SearchControlProvider(this, SearchLevels);
        protected internal sealed override string GetSearchMember(object item) => ((DateHash)item).SearchMember;
        protected internal sealed override object GetLevelValue(int level, object item) => HashTree.GetText((DateHash)item, level);
        /// <summary>
        /// A null predicate stays null; otherwise it is wrapped so that each DateHash is tested as
        /// an object. Visible indexes are re-ensured and the search event raised only when Filter
        /// reports a change.
        /// </summary>
        protected internal sealed override void ApplySearch(Func<object, bool> predicate) {
            Func<DateHash, bool> fPredicate = predicate != null ? x => predicate(x) : (Func<DateHash, bool>)null; ;
            if(HashTree.Filter(fPredicate)) {
                EnsureVisibleIndexes();
                RaiseSearch();
            }
        }
        /// <summary>
        /// Calls EnsureExpanded on the found item; cached sizes are reset only if that changed the
        /// tree, and the index is returned unchanged.
        /// </summary>
        protected internal sealed override int OnItemFound(int index) {
            if(HashTree.EnsureExpanded((DateHash)GetItem(index)))
                ViewInfo.ResetItemSizesCache();
            return index;
        }
        /// <summary>
        /// A search result exists only while the tree reports that items are filtered out.
        /// </summary>
        protected sealed override bool HasSearchResult() => IsValidDataSource(DataSource) && HashTree.FilteredOut;
        protected sealed override IEnumerable<int> GetSearchResult() => IsValidDataSource(DataSource) ? GetVisibleIndices(HashTree.GetFilteredIndices()) : EmptyIndices;
        protected sealed override IEnumerable<int> GetFocus() => IsValidDataSource(DataSource) ? base.GetFocus() : EmptyIndices;
        /// <summary>
        /// The adapter type follows the template's date type, not the source: DateTime or DateTime?
        /// gives the DateTime adapter, DateOnly or DateOnly? gives the DateOnly adapter, and any
        /// other type falls back to DateTime. A DateOnly tree given to the DateTime adapter matches
        /// neither cast, so the list is null.
        /// </summary>
        protected override ListDataAdapter CreateDataAdapter() {
            if(IsDateTime(FilterUIEditorTemplateContainer.CurrentTemplateDateType))
                return new DateTimeIntervalsDataAdapter(this, DataSource as object[], DataSource as IDateIntervalsHashTree<DateTime>);
            else if(IsDateOnly(FilterUIEditorTemplateContainer.CurrentTemplateDateType))
                return new DateOnlyIntervalsDataAdapter(this, DataSource as object[], DataSource as IDateIntervalsHashTree<DateOnly>);
            else
                return new DateTimeIntervalsDataAdapter(this, DataSource as object[], DataSource as IDateIntervalsHashTree<DateTime>);
        }
        static bool IsDateTime(Type type) => type == typeof(DateTime) || type == typeof(DateTime?);
        static bool IsDateOnly(Type type) => type == typeof(DateOnly) || type == typeof(DateOnly?);
        /// <summary>
        /// Wraps a DateTime source in ListIDateTimeIntervalsHashTree and passes the tree's
        /// VisualUpdateRequired event on to the owning control; Dispose detaches the handler so the
        /// tree stops referring to this adapter.
        /// </summary>
        sealed class DateTimeIntervalsDataAdapter : ListDataAdapter {
            readonly DatesFilterTreeControl treeControl;
            public DateTimeIntervalsDataAdapter(DatesFilterTreeControl treeControl, object[] dates, IDateIntervalsHashTree<DateTime> hashTree) : base() {
                this.treeControl = treeControl;
                // The constructor subscribes to tree updates for the initial list;
                // OnDataSourceChanged subscribes again when the source changes.
                SetListSource(CreateList(dates, hashTree));
                SubscribeVisualUpdates();
            }
            public override void Dispose() {
                UnsubscribeVisualUpdates();
                base.Dispose();
            }
            /// <summary>
            /// A change that keeps the same source wrapped is ignored. Otherwise the handler is
            /// detached before the list is replaced, because the unsubscribe step finds the tree
            /// through the current ListSource; swapping those two steps would leave the old tree
            /// subscribed.
            /// </summary>
            protected override void OnDataSourceChanged() {
                if(ListSource is ListIDateTimeIntervalsHashTree intervalsHashTree && intervalsHashTree.Source == DataSource)
                    return;
                UnsubscribeVisualUpdates();
                SetListSource(CreateList(DataSource));
                SubscribeVisualUpdates();
                RaiseDataSourceChanged();
            }
            /// <summary>
            /// Takes the tree from the wrapping list when one exists, otherwise from DataSource
            /// when it is itself a tree; an object-array source with no wrapper leaves nothing to
            /// subscribe to.
            /// </summary>
            void SubscribeVisualUpdates() {
                var listIntervals = ListSource as ListIDateTimeIntervalsHashTree;
                var intervals = listIntervals != null ? listIntervals.HashTree : DataSource as IDateIntervalsHashTree;
                if(intervals != null)
                    intervals.VisualUpdateRequired += OnVisualUpdateRequired;
            }
            void UnsubscribeVisualUpdates() {
                var listIntervals = ListSource as ListIDateTimeIntervalsHashTree;
                var intervals = listIntervals != null ? listIntervals.HashTree : DataSource as IDateIntervalsHashTree;
                if(intervals != null)
                    intervals.VisualUpdateRequired -= OnVisualUpdateRequired;
            }
            void OnVisualUpdateRequired(object sender, EventArgs e) => treeControl.OnVisualUpdateRequired();
            IList CreateList(object dataSource) => CreateList(dataSource as object[], dataSource as IDateIntervalsHashTree<DateTime>);
            /// <summary>
            /// Returns null when both inputs are missing, which leaves the adapter without a list
            /// and makes HashTree null.
            /// </summary>
            IList CreateList(object[] dates, IDateIntervalsHashTree<DateTime> hashTree) {
                if(dates == null && hashTree == null)
                    return null;
                return new ListIDateTimeIntervalsHashTree(dates, hashTree);
            }
        }
        /// <summary>
        /// Same as the DateTime adapter for DateOnly trees, using ListIDateOnlyIntervalsHashTree,
        /// with the same unsubscribe, replace and subscribe order.
        /// </summary>
        sealed class DateOnlyIntervalsDataAdapter : ListDataAdapter {
            readonly DatesFilterTreeControl treeControl;
            public DateOnlyIntervalsDataAdapter(DatesFilterTreeControl treeControl, object[] dates, IDateIntervalsHashTree<DateOnly> hashTree) : base() {
                this.treeControl = treeControl;
                SetListSource(CreateList(dates, hashTree));
                SubscribeVisualUpdates();
            }
            public override void Dispose() {
                UnsubscribeVisualUpdates();
                base.Dispose();
            }
            protected override void OnDataSourceChanged() {
                if(ListSource is ListIDateOnlyIntervalsHashTree intervalsHashTree && intervalsHashTree.Source == DataSource)
                    return;
                UnsubscribeVisualUpdates();
                SetListSource(CreateList(DataSource));
                SubscribeVisualUpdates();
                RaiseDataSourceChanged();
            }
            void SubscribeVisualUpdates() {
                var listIntervals = ListSource as ListIDateOnlyIntervalsHashTree;
                var intervals = listIntervals != null ? listIntervals.HashTree : DataSource as IDateIntervalsHashTree;
                if(intervals != null)
                    intervals.VisualUpdateRequired += OnVisualUpdateRequired;
            }
            void UnsubscribeVisualUpdates() {
                var listIntervals = ListSource as ListIDateOnlyIntervalsHashTree;
                var intervals = listIntervals != null ? listIntervals.HashTree : DataSource as IDateIntervalsHashTree;
                if(intervals != null)
                    intervals.VisualUpdateRequired -= OnVisualUpdateRequired;
            }
            void OnVisualUpdateRequired(object sender, EventArgs e) => treeControl.OnVisualUpdateRequired();
            IList CreateList(object dataSource) => CreateList(dataSource as object[], dataSource as IDateIntervalsHashTree<DateOnly>);
            /// <summary>
            /// Both casts fail for a DateTime tree while the template type is DateOnly, which gives
            /// a null list.
            /// </summary>
            IList CreateList(object[] dates, IDateIntervalsHashTree<DateOnly> hashTree) {
                if(dates == null && hashTree == null)
                    return null;
                return new ListIDateOnlyIntervalsHashTree(dates, hashTree);
            }
        }
    }
}
