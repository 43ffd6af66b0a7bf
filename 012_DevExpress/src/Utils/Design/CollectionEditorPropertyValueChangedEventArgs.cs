/*
 * Event data naming the property whose value changed in the collection editor's property grid.
 */
namespace DevExpress.Utils.Design {
    using System;

    public class CollectionEditorPropertyValueChangedEventArgs : EventArgs {
        public CollectionEditorPropertyValueChangedEventArgs(string propertyName) {
            PropertyName = propertyName;
        }
        public string PropertyName { get; private set; }
    }
}
