/*
 * Two immutable event argument types for filter editing. One carries new filter text with flags
 * for whether it is valid and whether it can be shown in the tree. The other carries the column,
 * clause node, old value and new value of an editor being validated, and a handler can reject the
 * change through the inherited Cancel flag.
 */
using System;
using System.ComponentModel;

namespace DevExpress.XtraEditors.Filtering {
    public class FilterTextChangedEventArgs : EventArgs {
        private string text;
        private bool isValid;
        private bool canBeShownInTree;
        public FilterTextChangedEventArgs(string text, bool isValid, bool canBeShownInTree) {
            this.text = text;
            this.isValid = isValid;
            this.canBeShownInTree = canBeShownInTree;
        }
        public string Text {
            get { return text; }
        }
        public bool IsValid {
            get { return isValid; }
        }
        public bool CanBeShownInTree {
            get { return canBeShownInTree; }
        }
    }

    /// <summary>
    /// Cancel comes from CancelEventArgs; all other values are fixed at construction.
    /// </summary>
    public class FilterActiveEditorValidatingEventArgs : CancelEventArgs {
        private FilterColumn column;
        private object oldValue, newValue;
        private ClauseNode node;
        public FilterActiveEditorValidatingEventArgs(FilterColumn column, ClauseNode node, object oldValue, object newValue) {
            this.column = column;
            this.node = node;
            this.oldValue = oldValue;
            this.newValue = newValue;
        }
        public FilterColumn Column {
            get { return column; }
        }
        public ClauseNode Node {
            get { return node; }
        }
        public object NewValue {
            get { return newValue; }
        }
        public object OldValue {
            get { return oldValue; }
        }
    }
}
