/*
 * Event argument types raised around value editors and popup menus of the filter control. Value
 * editor arguments expose the active editor, either given directly or created on demand from a
 * factory and then kept. Other argument types carry values that handlers may replace: an edit
 * value, a custom repository item, the menu position, or a flag to restore the menu. An obsolete
 * menu argument type only forwards to PopupMenuShowingEventArgs.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
namespace DevExpress.XtraEditors.Filtering {
    #region ValueEditorEventArgs
    public class ValueEditorEventArgs : Data.Filtering.BaseNodeEventArgs {
        protected DevExpress.XtraEditors.BaseEdit activeEditor;
        /// <summary>
        /// A null node, or a node without a property, passes null name and type to the base.
        /// </summary>
        public ValueEditorEventArgs(ClauseNode node, DevExpress.XtraEditors.BaseEdit editor) : base(node?.Property?.Name, node?.Property?.Type) {
            this.activeEditor = editor;
        }
        public ValueEditorEventArgs(string? propertyName, Type? propertyType, DevExpress.XtraEditors.BaseEdit editor) : base(propertyName, propertyType) {
            this.activeEditor = editor;
        }
        public virtual BaseEdit Editor {
            get { return activeEditor; }
        }
    }
    #endregion
    #region CreateValueEditorEventArgs
    public class CreateValueEditorEventArgs : EventArgs {
        DevExpress.XtraEditors.Repository.RepositoryItem item;
        object editValue;
        public CreateValueEditorEventArgs(DevExpress.XtraEditors.Repository.RepositoryItem repositoryItem, object editValue) {
            item = repositoryItem;
            this.editValue = editValue;
        }
        public DevExpress.XtraEditors.Repository.RepositoryItem RepositoryItem { get { return item; } }
        public object EditValue {
            get { return editValue; }
            set { editValue = value; }
        }
    }
    #endregion
    #region ShowValueEditorEventArgs
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public class ShowValueEditorEventArgs : ValueEditorEventArgs {
        ClauseNode node;
        Data.Filtering.OperandValue value;
        int elementIndex;
        DevExpress.XtraEditors.Repository.RepositoryItem item;
        /// <summary>
        /// Factory set only by the internal constructor; it delays creating the editor until Editor
        /// is first read.
        /// </summary>
        internal readonly Lazy<BaseEdit> editor;
        public ShowValueEditorEventArgs(DevExpress.XtraEditors.BaseEdit editor, ClauseNode node, Data.Filtering.OperandValue value, int elementIndex)
            : base(node.Property?.Name, node.Property?.Type, editor) {
            this.node = node;
            this.value = value;
            this.elementIndex = elementIndex;
        }
        /// <summary>
        /// Passes a null editor to the public constructor, then stores the factory in a Lazy.
        /// </summary>
        internal ShowValueEditorEventArgs(Func<DevExpress.XtraEditors.BaseEdit> getActiveEditor, ClauseNode node, Data.Filtering.OperandValue value, int elementIndex) :
            this((DevExpress.XtraEditors.BaseEdit)null, node, value, elementIndex) {
            this.editor = new Lazy<BaseEdit>(getActiveEditor);
        }
        public ClauseNode CurrentNode { get { return node; } }
        public Data.Filtering.OperandValue OperandValue { get { return value; } }
        public Data.Filtering.Helpers.ClauseType Operation { get { return CurrentNode.Operation; } }
        public int FocusedElementIndex { get { return elementIndex; } }
        public DevExpress.XtraEditors.Repository.RepositoryItem CustomRepositoryItem {
            get { return item; }
            set { item = value; }
        }
        /// <summary>
        /// When no editor was given, the first read takes the lazy value and stores it in
        /// activeEditor, so later reads return that same instance.
        /// </summary>
        public override DevExpress.XtraEditors.BaseEdit Editor {
            get {
                if (this.activeEditor == null)
                    this.activeEditor = this.editor.Value;
                return this.activeEditor;
            }
        }
    }
    #endregion ShowValueEditorEventArgs
    #region PopupMenuShowingEventArgs
    /// <summary>
    /// Cancelable arguments for a filter control menu; a handler can set Cancel, move Point, or set
    /// RestoreMenu, which starts as false.
    /// </summary>
    public class PopupMenuShowingEventArgs : CancelEventArgs {
        FilterControlMenuType type;
        FilterControlMenu menu;
        Node node;
        Point p;
        ElementType elementType;
        bool restoreMenu;
        public PopupMenuShowingEventArgs(Node node, ElementType elementType, FilterControlMenuType type, FilterControlMenu menu, Point p) {
            this.type = type;
            this.menu = menu;
            this.node = node;
            this.p = p;
            this.elementType = elementType;
        }
        public FilterControlMenuType MenuType { get { return type; } }
        public FilterControlMenu Menu { get { return menu; } }
        public Node CurrentNode { get { return node; } }
        public Point Point {
            get { return p; }
            set { p = value; }
        }
        public ElementType FocusedElementType { get { return elementType; } }
        public bool RestoreMenu {
            get { return restoreMenu; }
            set { restoreMenu = value; }
        }
    }
    #endregion
    #region CreateCustomRepositoryItemEventArgs
    /// <summary>
    /// RepositoryItem stays null until a handler assigns one for the given column.
    /// </summary>
    public class CreateCustomRepositoryItemEventArgs : EventArgs {
        public CreateCustomRepositoryItemEventArgs(DataColumnInfoFilterColumn column) {
            Column = column;
        }
        public DataColumnInfoFilterColumn Column {
            get;
            private set;
        }
        public DevExpress.XtraEditors.Repository.RepositoryItem RepositoryItem {
            get;
            set;
        }
    }
    #endregion
    /// <summary>
    /// Kept only as an obsolete alias; it forwards every argument to PopupMenuShowingEventArgs and
    /// adds nothing.
    /// </summary>
    [Obsolete("You should use the 'PopupMenuShowingEventArgs' instead"), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public class ShowFilterControlMenuEventArgs : PopupMenuShowingEventArgs {
        public ShowFilterControlMenuEventArgs(Node node, ElementType elementType, FilterControlMenuType type, FilterControlMenu menu, Point p) : base(node, elementType, type, menu, p) { }
    }
}
