/*
 * Limits the drop-down of an image combo box to items whose identity is a visible ICustomUIFilter.
 * A map from item index to row position is built when the handle is created. The editor and its
 * nested popup list box both read that map to decide visibility, row count and row position. When
 * the list box must scroll to a hidden item, it rebuilds the map with that one index forced in.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Drawing2D;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Filtering.Controls {
    [ToolboxItem(false)]
    public sealed class CustomUIFiltersTemplateSelectorComboBox : ImageComboBoxEdit {
        /// <summary>
        /// Rebuilds the map from scratch, giving each shown item the next row number. Example: for
        /// items 0..3 where only 1 and 3 are visible filters, the map is {1→0, 3→1}; with
        /// forceVisible 2 it is {1→0, 2→1, 3→2}. Drop-down rows are recounted only for the default
        /// -1 call, so a forced rebuild leaves the row count unchanged.
        /// </summary>
        internal void InitializeVisibleItems(int forceVisible = -1) {
            VisibleIndices.Clear();
            for(int i = 0, j = 0; i < Properties.Items.Count; i++) {
                if(Properties.Items[i].GetIdentity() is ICustomUIFilter customUIFilter && customUIFilter.Visible || (forceVisible == i)) {
                    VisibleIndices.Add(i, j++);
                }
            }
            if(forceVisible == -1) {
                Properties.InitializeDropDownRows(VisibleIndices.Count);
            }
        }
        protected sealed override void CreateRepositoryItem() {
            fProperties = new RepositoryItemImageComboBox();
            fProperties.SetOwnerEdit(this);
        }
        protected sealed override PopupBaseForm CreatePopupForm() {
            return new CustomUIFiltersTemplateSelectorListBoxForm(this);
        }
        protected sealed override void OnHandleCreated(EventArgs e) {
            base.OnHandleCreated(e);
            InitializeVisibleItems();
        }
        protected sealed override bool IsItemVisible(int itemIndex) {
            return VisibleIndices.ContainsKey(itemIndex);
        }
        /// <summary>
        /// Keys are indices into Properties.Items and values are positions among the shown rows;
        /// the nested list box reaches it through Selector.
        /// </summary>
        readonly IDictionary<int, int> VisibleIndices = new Dictionary<int, int>(17);
        private sealed class CustomUIFiltersTemplateSelectorListBoxForm : PopupImageComboBoxEditListBoxForm {
            public CustomUIFiltersTemplateSelectorListBoxForm(CustomUIFiltersTemplateSelectorComboBox ownerEdit) : base(ownerEdit) { }
            protected sealed override PopupListBox CreateListBox() {
                return new CustomUIFiltersTemplateSelectorListBox(this);
            }
        }
        private sealed class CustomUIFiltersTemplateSelectorListBox : PopupImageComboBoxEditListBox {
            public CustomUIFiltersTemplateSelectorListBox(CustomUIFiltersTemplateSelectorListBoxForm ownerForm) : base(ownerForm) { }
            CustomUIFiltersTemplateSelectorComboBox Selector {
                get { return OwnerEdit as CustomUIFiltersTemplateSelectorComboBox; }
            }
            /// <summary>
            /// Returns early for a negative or too-large index, or before the view info is ready. A
            /// hidden target is forced into the map before the model scrolls to it.
            /// </summary>
            public sealed override void MakeItemVisible(int index) {
                if(index > ItemCount || index < 0 || !ViewInfo.IsReady) 
                    return;
#pragma warning disable DF0025
                if(!GetItemVisibleCore(index)) {
#pragma warning restore DF0025
                    Selector.InitializeVisibleItems(index);
                }
                Model.MakeItemVisible(index);
            }
            protected internal sealed override int GetVisibleItemsCount() {
                return Selector.VisibleIndices.Count;
            }
            protected internal sealed override int GetVisibleIndex(int itemIndex) {
                // The dictionary indexer throws for an index that is not in the map, so visibility
                // must be known first.
                return Selector.VisibleIndices[itemIndex];
            }
            protected internal sealed override bool GetItemVisibleCore(int itemIndex) {
                return Selector.VisibleIndices.ContainsKey(itemIndex);
            }
        }
    }
}
