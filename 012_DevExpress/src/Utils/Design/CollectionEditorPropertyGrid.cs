/*
 * Adapts a property grid to the collection editor's ICollectionEditorPropertyGrid. It returns
 * itself as the control, adds or removes the events tab type, and reads or sets the sort mode by
 * enum name. It also re-raises value changes as an event that carries only the changed property's
 * name. Those handlers live in the control's Events list under a static key, while
 * selection-change handlers are passed straight to the base event.
 */
namespace DevExpress.Utils.Design {
    using System;
    using System.ComponentModel;
    using System.Drawing.Design;
    using System.Windows.Forms;

    using DevExpress.XtraEditors.Designer.Utils;
    class CollectionEditorPropertyGrid : DXPropertyGridEx, ICollectionEditorPropertyGrid {
        public CollectionEditorPropertyGrid() {
            AllowDrawBorder = false;
            DrawFlat = false;
            this.Margin = new Padding(0);
            this.ShowSearchPanel = true;
        }
        Control ICollectionEditorPropertyGrid.Control {
            get { return this; }
        }

        /// <summary>
        /// One key is shared by all instances, which works because each control keeps its own
        /// Events list.
        /// </summary>
        static object propertyValueChangedEventHandlerKey = new object();
        bool allowEventsTabCore;
        bool ICollectionEditorPropertyGrid.AllowEventsTab {
            get { return allowEventsTabCore; }
            set {
                // Returning early on an unchanged value keeps the tab type from being added or
                // removed twice.
                if(allowEventsTabCore == value) return;
                allowEventsTabCore = value;
                Type tabType = typeof(DXEventsTabEx);
                if(value)
                    PropertyTabs.AddTabType(tabType);
                else
                    PropertyTabs.RemoveTabType(tabType);
            }
        }

        string ICollectionEditorPropertyGrid.PropertySort {
            get { return PropertySort.ToString(); }
            set {
                PropertySort sortValue;
                // A name that does not parse leaves the current sort unchanged; parsing is
                // case-sensitive, so "alphabetical" is ignored while "Alphabetical" applies.
                if(Enum.TryParse<PropertySort>(value, out sortValue))
                    PropertySort = sortValue;
            }
        }

        void ICollectionEditorPropertyGrid.ShowTabEvents(bool visible) {
            ShowTabEvents(visible);
        }
        protected override void OnPropertyValueChanged(PropertyValueChangedEventArgs e) {
            // Base handlers run first, then the name taken from the changed item's descriptor is
            // passed on.
            base.OnPropertyValueChanged(e);
            RaisePropertyValueChanged(e.ChangedItem.PropertyDescriptor.Name);
        }
        event EventHandler<CollectionEditorPropertyValueChangedEventArgs> ICollectionEditorPropertyGrid.PropertyValueChanged {
            add { base.Events.AddHandler(propertyValueChangedEventHandlerKey, value); }
            remove { base.Events.RemoveHandler(propertyValueChangedEventHandlerKey, value); }
        }
        void RaisePropertyValueChanged(string propertyName) {
            // The stored delegate combines every added handler; when none is stored, nothing is
            // raised.
            EventHandler<CollectionEditorPropertyValueChangedEventArgs> handler = base.Events[propertyValueChangedEventHandlerKey] as EventHandler<CollectionEditorPropertyValueChangedEventArgs>;
            if(handler != null) handler(this, new CollectionEditorPropertyValueChangedEventArgs(propertyName));
        }
        event EventHandler ICollectionEditorPropertyGrid.SelectedObjectsChanged { 
            add { base.SelectedObjectsChanged += value; }
            remove { base.SelectedObjectsChanged -= value; }
        }
    }
}
