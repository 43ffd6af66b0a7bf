/*
 * Keeps a list of navigator owners and refreshes them together. UpdateButtons walks the owners in
 * insertion order and skips any that are not visible. When an owner shows no button text, only its
 * button state is updated. Otherwise a full layout change is requested.
 */
using System.Collections.Generic;

namespace DevExpress.XtraEditors {
    public class NavigatableControlHelper {
        NavigatorOwnerCollection collection;
        public NavigatableControlHelper() {
            collection = new NavigatorOwnerCollection();
        }
        public void AddNavigator(INavigatorOwner owner) {
            collection.Add(owner);
        }
        public void RemoveNavigator(INavigatorOwner owner) {
            collection.Remove(owner);
        }
        public void UpdateButtons() {
            for(int i = 0; i < collection.Count; i++) {
                UpdateButtons(collection[i]);
            }
        }
        public void Clear() {
            collection.Clear();
        }
        void UpdateButtons(INavigatorOwner owner) {
            // Hidden owners get neither a state refresh nor a layout change.
            if(!owner.Visible) return;
            if(owner.Buttons.TextLocation == NavigatorButtonsTextLocation.None) {
                owner.Buttons.UpdateButtonsState();
            }
            else {
                owner.Buttons.LayoutChanged();
            }
        }
        /// <summary>
        /// ListBindable(false) keeps designers from offering this collection as a data-binding
        /// list.
        /// </summary>
        [System.ComponentModel.ListBindable(false)]
        class NavigatorOwnerCollection : System.Collections.CollectionBase {
            public NavigatorOwnerCollection() : base() {
            }

            public INavigatorOwner this[int index] {
                get { return (INavigatorOwner)List[index]; }
            }
            /// <summary>
            /// CollectionBase accepts duplicates, so an owner added twice is updated twice. A null
            /// value throws ArgumentNullException.
            /// </summary>
            public void Add(INavigatorOwner value) {
                List.Add(value);
            }
            /// <summary>
            /// CollectionBase removes only the first match, and throws ArgumentException when the
            /// owner is not in the list.
            /// </summary>
            public void Remove(INavigatorOwner value) {
                List.Remove(value);
            }
        }
    }
}
