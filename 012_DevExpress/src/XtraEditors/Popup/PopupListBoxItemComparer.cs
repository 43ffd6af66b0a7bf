/*
 * Comparers for popup checked list items. While sorting is active, a ShowAllElement value is
 * placed ahead of the ordinary values. Ordinary values follow ascending or descending order, or a
 * caller-supplied custom sort handler.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Popup {
    internal class PopupListBoxItemSortOrderComparer : IComparer, IComparer<object> {
        readonly SortOrder sortOrder;

        public PopupListBoxItemSortOrderComparer(SortOrder sortOrder) {
            this.sortOrder = sortOrder;
        }

        /// <summary>
        /// With SortOrder.None, every pair compares equal. Each argument must be a
        /// CheckedListBoxItem, or reading Value fails. Descending negates only ordinary
        /// comparisons: if InternalCompare returns 1 the result is -1, while a ShowAllElement first
        /// argument still gives -1.
        /// </summary>
        public int Compare(object item1, object item2) {
            if(sortOrder == SortOrder.None) return 0;

            item1 = (item1 as CheckedListBoxItem).Value;
            if(item1 is ShowAllElement)
                return -1;
            item2 = (item2 as CheckedListBoxItem).Value;
            if(item2 is ShowAllElement)
                return 1;

            var result = ListBoxItemSortOrderComparer.InternalCompare(item1, item2);
            return sortOrder == SortOrder.Descending ? -result : result;
        }
    }

    internal class PopupListBoxItemCustomSortComparer : ListBoxItemCustomSortComparer<CheckedListBoxCustomSortEventArgs> {
        public PopupListBoxItemCustomSortComparer(Action<CheckedListBoxCustomSortEventArgs> customSortHandler)
            : base(new CheckedListBoxCustomSortEventArgs(), eventArgs => HandleSort(eventArgs, customSortHandler)) {
        }

        /// <summary>
        /// The ShowAllElement checks run before the user handler. The handler is reached only for
        /// pairs of ordinary values and must set Result itself.
        /// </summary>
        static void HandleSort(CheckedListBoxCustomSortEventArgs eventArgs, Action<CheckedListBoxCustomSortEventArgs> eventHandler) {
            if(eventArgs.Value1 is ShowAllElement) {
                eventArgs.Result = -1;
                return;
            }
            if(eventArgs.Value2 is ShowAllElement) {
                eventArgs.Result = 1;
                return;
            }
            eventHandler(eventArgs);
        }
    }
}
