/*
 * Shows grouped filter values as an expandable tree in a list box and reads everything through
 * interfaces cast from DataSource: IGroupValues for values, text and checks, IExpandableGroups for
 * expand state and visible-index mapping, and ICheckedGroupValues for checked indices and delayed
 * filters. Each row index resolves through GroupValues.GetValue to a value and a column, and that
 * pair drives check state, toggling and lookup items. The nested adapter wraps the source in
 * ListIGroupValues and passes its VisualUpdateRequired event on to the control. Because all three
 * properties are casts of one DataSource, the unguarded members need a source that implements
 * every interface they use.
 */
namespace DevExpress.XtraEditors.Filtering.Controls {
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Windows.Forms;
    using DevExpress.Data.Helpers;
    using DevExpress.Utils.Filtering.Internal;
    using DevExpress.XtraEditors.ListControls;
    [ToolboxItem(false)]
    public class FilterGroupValuesControl : TreeListBoxBase {
        /// <summary>
        /// Each of these three properties recasts DataSource on every read and is null when the
        /// source lacks that interface.
        /// </summary>
        [Browsable(false)]
        public IGroupValues GroupValues => DataSource as IGroupValues;
        [Browsable(false)]
        public IExpandableGroups ExpandableGroups => DataSource as IExpandableGroups;
        [Browsable(false)]
        public ICheckedGroupValues CheckedGroupValues => DataSource as ICheckedGroupValues;
        protected sealed override bool IsValidDataSource(object dataSource) => dataSource is IGroupValues;
        /// <summary>
        /// For a group item the wrapped Value is tested; any other item is tested as it is.
        /// </summary>
        protected sealed override bool IsNotLoadedItem(object item) => BaseEdit.IsNotLoadedValue(item is IGroupValue value ? value.Value : item);
        /// <summary>
        /// True only when the lookup is an int-keyed dictionary with at least one entry;
        /// GetDataItemsLookupItem uses the keys as column numbers.
        /// </summary>
        protected internal sealed override bool HasDataItemsLookup {
            get {
                var lookupCollection = DataItemsLookup as IDictionary<int, object>;
                return lookupCollection != null && lookupCollection.Count > 0;
            }
        }
        protected IDictionary<int, object> GroupDataItemsLookup => DataItemsLookup as IDictionary<int, object>;
        /// <summary>
        /// Gets the row's value and column, takes that column's lookup and indexes it by the value;
        /// a missing column entry, or a lookup that is not IExcelFilterDataItemLookup, gives null.
        /// GroupDataItemsLookup is used without a null check, so HasDataItemsLookup must be true
        /// first.
        /// </summary>
        protected internal sealed override ExcelFilterDataItem GetDataItemsLookupItem(int index) {
            int column;
            var value = GroupValues.GetValue(index, out column);
            object lookup;
            if(!GroupDataItemsLookup.TryGetValue(column, out lookup))
                return null;
            var lookupSource = lookup as IExcelFilterDataItemLookup;
            if(lookupSource == null)
                return null;
            return lookupSource[value];
        }
        protected sealed override object GetItemDisplayValue(int index) => GroupValues[index].ToString();
        protected sealed override object GetDataSourceDisplayValue(int index) => GroupValues[index].ToString();
        /// <summary>
        /// Out-of-range indices, such as -1 or ItemCount, give string.Empty instead of reaching
        /// GroupValues.
        /// </summary>
        protected sealed override Func<int, object> InitializeItemDisplayValueGetter() => index => index >= 0 && index <= ItemCount - 1 ? GroupValues[index].ToString() : string.Empty;
        protected sealed override Func<int, object> GetItemDisplayValueGetter() => index => GroupValues[index].ToString();
        /// <summary>
        /// This method and the next one have no null check: a source without IExpandableGroups
        /// throws NullReferenceException.
        /// </summary>
        protected internal sealed override int GetVisibleItemsCount() => ExpandableGroups.VisibleItemsCount;
        protected internal sealed override int GetVisibleIndex(int itemIndex) => ExpandableGroups.GetVisibleIndex(itemIndex);
        protected internal sealed override int GetIndex(int visibleIndex) => ExpandableGroups.GetIndex(visibleIndex);
        protected internal sealed override IEnumerable<int> GetVisibleIndices(IEnumerable<int> indices) => GroupValues == null ? EmptyIndices : ExpandableGroups.GetVisibleIndices(indices);
        protected internal sealed override IEnumerator<int> GetVisibleIndices(int itemIndex) => GroupValues == null ? NoIndices : ExpandableGroups.GetVisibleIndices(itemIndex);
        protected internal sealed override IEnumerator<int> GetVisibleIndicesInverted(int itemIndex) => GroupValues == null ? NoIndices : ExpandableGroups.GetVisibleIndicesInverted(itemIndex);
        /// <summary>
        /// Any IGroupValue counts as expandable, and plain values are leaves.
        /// </summary>
        protected internal sealed override bool IsExpandable(object item) => item is IGroupValue;
        /// <summary>
        /// Expand state is looked up by the group's Key; a non-group item would leave value null
        /// here.
        /// </summary>
        protected internal sealed override bool GetItemExpanded(object item) {
            IGroupValue value = item as IGroupValue;
            return ExpandableGroups.IsExpanded(value.Key);
        }
        /// <summary>
        /// Groups report their own Level, and leaf values sit at Depth + 1; for example, with Depth
        /// 2 a leaf is at level 3.
        /// </summary>
        protected internal sealed override int GetExpandLevel(object item, int index) {
            IGroupValue value = item as IGroupValue;
            return value == null ? GroupValues.Depth + 1 : value.Level;
        }
        /// <summary>
        /// The state is compared first because ChangeState flips the state; calling it when the
        /// group is already in the requested state would invert that state.
        /// </summary>
        protected internal sealed override bool OnExpandItem(bool expand) {
            var value = SelectedItem as IGroupValue;
            return value != null && GetItemExpanded(value) != expand && OnChangeExpand(value);
        }
        /// <summary>
        /// A non-group item returns false without touching expand state or scroll bars.
        /// </summary>
        protected internal sealed override bool OnChangeExpand(object item) {
            IGroupValue value = item as IGroupValue;
            if(value != null) {
                ExpandableGroups.ChangeState(value.Key);
                UpdateScrollBars();
            }
            return value != null;
        }
        public sealed override CheckState GetItemCheckState(int index) {
            int column;
            var value = GroupValues.GetValue(index, out column);
            var nullableValue = GroupValues.IsChecked(value, column);
            return !nullableValue.HasValue ? CheckState.Indeterminate : (nullableValue.Value ? CheckState.Checked : CheckState.Unchecked);
        }
        /// <summary>
        /// Toggles the value within its column rather than setting the requested state.
        /// </summary>
        protected sealed override void SetItemCheckStateCore(int index, int? sourceIndex, CheckState state) {
            int column;
            var value = GroupValues.GetValue(index, out column);
            GroupValues.Toggle(value, column);
        }
        protected internal sealed override void SetItemsChecked(bool check) {
            if(!check)
                GroupValues.Reset();
            else
                GroupValues.ToggleAll();
            RaiseResetItemsCheck();
        }
        /// <summary>
        /// Unlike the dates control, an explicit visual update follows the inversion.
        /// </summary>
        protected internal sealed override void InvertCheckState(bool raiseChanged) {
            GroupValues.Invert();
            OnVisualUpdateRequired();
        }
        protected sealed override bool HasChecks() {
            // Delayed filters count as checks even when no values are set; this side reads
            // CheckedGroupValues only when it is present.
            return GroupValues != null && GroupValues.HasValue || CheckedGroupValues != null && CheckedGroupValues.HasDelayedFilters;
        }
        /// <summary>
        /// Needs both GroupValues and CheckedGroupValues; checked indices are mapped to visible
        /// positions.
        /// </summary>
        protected sealed override IEnumerable<int> GetChecks() => GroupValues == null || CheckedGroupValues == null ? EmptyIndices : ExpandableGroups.GetVisibleIndices(CheckedGroupValues.GetIndices());
        /// <summary>
        /// Receives GroupValues, which is null when DataSource is not IGroupValues, so the adapter
        /// then has no list.
        /// </summary>
        protected sealed override ListDataAdapter CreateDataAdapter() => new GroupValuesDataAdapter(this, GroupValues);
        sealed class GroupValuesDataAdapter : ListDataAdapter {
            readonly FilterGroupValuesControl treeControl;
            public GroupValuesDataAdapter(FilterGroupValuesControl treeControl, IGroupValues values) : base() {
                this.treeControl = treeControl;
                SetListSource(CreateList(values));
                SubscribeVisualUpdates();
            }
            public override void Dispose() {
                UnsubscribeVisualUpdates();
                base.Dispose();
            }
            /// <summary>
            /// Skips rebuilding when the current wrapper already holds this source; otherwise it
            /// detaches from the old source through the current list before replacing that list.
            /// </summary>
            protected override void OnDataSourceChanged() {
                if(ListSource is ListIGroupValues currentValues && currentValues.Source == DataSource)
                    return;
                UnsubscribeVisualUpdates();
                SetListSource(CreateList(DataSource as IGroupValues));
                SubscribeVisualUpdates();
                RaiseDataSourceChanged();
            }
            /// <summary>
            /// Hooks the source held by the wrapper when there is one, otherwise DataSource when it
            /// is IGroupValues.
            /// </summary>
            void SubscribeVisualUpdates() {
                var listValues = ListSource as ListIGroupValues;
                var valuesToNotify = listValues != null ? listValues.Source : DataSource as IGroupValues;
                if(valuesToNotify != null)
                    valuesToNotify.VisualUpdateRequired += OnVisualUpdateRequired;
            }
            void UnsubscribeVisualUpdates() {
                var listValues = ListSource as ListIGroupValues;
                var valuesToNotify = listValues != null ? listValues.Source : DataSource as IGroupValues;
                if(valuesToNotify != null)
                    valuesToNotify.VisualUpdateRequired -= OnVisualUpdateRequired;
            }
            void OnVisualUpdateRequired(object sender, EventArgs e) => treeControl.OnVisualUpdateRequired();
            /// <summary>
            /// A null source gives a null list, so there is no wrapper and no subscription.
            /// </summary>
            IList CreateList(IGroupValues values) => values == null ? null : new ListIGroupValues(values);
        }
    }
}
