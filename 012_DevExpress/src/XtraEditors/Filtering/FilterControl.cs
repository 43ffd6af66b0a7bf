/*
 * Event argument types and helpers used by the filter editor. Custom function arguments fill their
 * function set from FilterControlHelpers, keyed by a clause node or by annotation attributes.
 * Node, editor and value-editor arguments carry state that handlers may read or replace, such as a
 * new node's property, its chosen operation or a custom repository item. A static helper sets up
 * checked combo box editors and writes a list of values into them. A type converter builds the
 * design-time list of data sources a filter control can be bound to.
 */
using System;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using DevExpress.Utils.Menu;
using DevExpress.Skins;
using System.ComponentModel;
using System.Data;
using System.Data.Common;
using System.Collections;
using System.Collections.Generic;
using System.Security;
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.XtraEditors.Filtering;
using DevExpress.Utils.Text;
using System.Text;
namespace DevExpress.XtraEditors.Filtering {
    #region CustomFunctionEventArgs
    public class CustomFunctionEventArgs : Data.Filtering.CustomFunctionEventArgs {
        /// <summary>
        /// The base receives the node's property name and type, or nulls when the node has no
        /// property, and a second argument object built from the same values feeds the global
        /// function lookup.
        /// </summary>
        public CustomFunctionEventArgs(ClauseNode node) : base(node.Property?.Name, node.Property?.Type) {
            Initialize(node, new Data.Filtering.CustomFunctionEventArgs(node.Property?.Name, node.Property?.Type));
        }
        protected CustomFunctionEventArgs(string? propertyName, Type? propertyType, Data.Utils.AnnotationAttributes annotationAttributes, bool onlyUnary = false) : base(propertyName, propertyType, onlyUnary) {
            Initialize(annotationAttributes, new Data.Filtering.CustomFunctionEventArgs(propertyName, propertyType, onlyUnary));
        }
        protected void Initialize(Data.Utils.AnnotationAttributes annotationAttributes, Data.Filtering.CustomFunctionEventArgs args) {
            PopulateCustomFunctions(FilterControlHelpers.GetAvailableGlobalCustomFunctions(annotationAttributes, args));
        }
        protected void Initialize(ClauseNode node, Data.Filtering.CustomFunctionEventArgs args) {
            PopulateCustomFunctions(FilterControlHelpers.GetAvailableGlobalCustomFunctions(node, args));
        }
        /// <summary>
        /// A null or empty result leaves the inherited customFunctions set as it was; otherwise the
        /// set is cleared and refilled, and UnionWith merges any repeated names into one entry.
        /// </summary>
        private void PopulateCustomFunctions(IReadOnlyCollection<string> functions) {
            if (functions?.Count > 0) {
                if (customFunctions.Count > 0)
                    customFunctions.Clear();
                customFunctions.UnionWith(functions);
            }
        }
        public bool Remove(string functionName) {
            return customFunctions.Remove(functionName);
        }
        public void Clear() {
            customFunctions.Clear();
        }
        /// <summary>
        /// True unless the arguments were created for unary functions only.
        /// </summary>
        public bool IsFilterEditor { get { return !this.onlyUnary; } }
    }
    #endregion CustomFunctionEventArgs
    #region InitNodeEventArgs
    /// <summary>
    /// Holds the property and operation a node starts with; handlers change them through the
    /// PropertyName setter and the SetOperation overloads.
    /// </summary>
    public class InitNodeEventArgs : Data.Filtering.BaseNodeEventArgs {
        string
            propertyName;
        readonly bool
            isNewNode;
        object? operationType;
        public InitNodeEventArgs(string? propertyName, Type? propertyType, bool isNewNode) : base(propertyName, propertyType) {
            this.propertyName = propertyName;
            this.isNewNode = isNewNode;
        }
        public string? PropertyName {
            get {
                return propertyName;
            }
            // Assignments are silently ignored unless the node is new, so an existing node keeps
            // its property.
            set {
                if(IsNewNode)
                    propertyName = value;
            }
        }
        public bool IsNewNode {
            get {
                return isNewNode;
            }
        }
        public void SetOperation(ClauseType clauseType) {
            this.operationType = clauseType;
        }
        /// <summary>
        /// Stores the function type, then replaces it with the matching ClauseType when
        /// FilterControlHelpers can map it. The stored value therefore ends up as a ClauseType, a
        /// FunctionOperatorType or a custom function name string.
        /// </summary>
        public void SetOperation(FunctionOperatorType functionOperatorType) {
            this.operationType = functionOperatorType;
            ClauseType clauseType;
            if(FilterControlHelpers.TryGetClauseTypeByFunctionOperatorType(functionOperatorType, out clauseType))
                this.operationType = clauseType;
        }
        public void SetOperation(string customFunctionName) {
            this.operationType = customFunctionName;
        }
        internal object? OperationType {
            get { return operationType; }
        }
    }
    #endregion
    #region BaseFilterControlEventArgs
    /// <summary>
    /// Arguments for showing the filter editor; the active control and optional form are fixed at
    /// construction.
    /// </summary>
    public class BaseFilterControlEventArgs : EventArgs {
        readonly IFilterControl activeControl;
        readonly FilterEditorForm? form;
        bool show = true;
        public BaseFilterControlEventArgs(FilterEditorForm? form, IFilterControl ifControl) {
            this.activeControl = ifControl;
            this.form = form;
        }
        /// <summary>
        /// When the active control is an IFilterControlOwner, its FilterControl is returned;
        /// otherwise the control itself if it is a FilterControl, else null.
        /// </summary>
        public FilterControl? FilterEditor {
            get {
                if(activeControl is IFilterControlOwner owner)
                    return owner.FilterControl;
                else
                    return activeControl as FilterControl;
            }
        }
        public IFilterControl IFilterEditor { get { return activeControl; } }
        public FilterEditorForm? FilterEditorForm { get { return this.form; } }
        /// <summary>
        /// Null when the active control does not support context customization.
        /// </summary>
        public Data.Controls.ExpressionEditor.ExpressionEditorContext? Context {
            get {
                if(!(this.activeControl is Data.Controls.ExpressionEditor.Native.ISupportContextCustomization filterControl))
                    return null;
                return filterControl.Context;
            }
        }
        /// <summary>
        /// Starts as true; a handler sets it to false to keep the editor from being shown.
        /// </summary>
        public bool ShowFilterEditor { get { return show; } set { show = value; } }
    }
    #endregion
    #region CustomValueEditorArgs
    /// <summary>
    /// Lets a handler swap the repository item used to edit one value element of a clause node.
    /// </summary>
    public class CustomValueEditorArgs : Data.Filtering.BaseNodeEventArgs {
        readonly ClauseNode node;
        readonly object value;
        readonly int elementIndex;
        readonly RepositoryItem defaultRepositoryItem;
        RepositoryItem? customRepositoryItem;
        public CustomValueEditorArgs(ClauseNode node, object value, int elementIndex, RepositoryItem repositoryItem)
            : base(node.Property?.Name, node.Property?.Type) {
            this.node = node;
            this.value = value;
            this.elementIndex = elementIndex;
            this.defaultRepositoryItem = repositoryItem;
        }
        public ClauseNode Node { get { return node; } }
        public object Value { get { return value; } }
        public ClauseType Operation { get { return this.Node.Operation; } }
        public int ElementIndex { get { return elementIndex; } }
        /// <summary>
        /// Returns the handler's item when set, else the default passed in; assigning null restores
        /// the default.
        /// </summary>
        public RepositoryItem RepositoryItem {
            get { return customRepositoryItem ?? defaultRepositoryItem; }
            set { customRepositoryItem = value; }
        }
    }
    #endregion
    #region ItemCollectionHelper
    internal static class ItemCollectionHelper {
        /// <summary>
        /// Any editor other than a CheckedComboBoxEdit is left untouched. A checked combo gets text
        /// typing disabled, ten drop-down rows, and its popup opened.
        /// </summary>
        internal static void InitEditor(BaseEdit editor) {
            if(!(editor is CheckedComboBoxEdit)) return;
            CheckedComboBoxEdit ccb = editor as CheckedComboBoxEdit;
            ccb.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor;
            ccb.Properties.DropDownRows = 10;
            ccb.ShowPopup();
        }
        /// <summary>
        /// Returns early unless the editor is a checked combo and the value is a non-empty
        /// List&lt;object&gt;.
        /// </summary>
        internal static void SetNodeEditValue(BaseEdit editor, object editValue) {
            if(!(editor is CheckedComboBoxEdit)) return;
            CheckedComboBoxEdit ccb = editor as CheckedComboBoxEdit;
            List<object> values = editValue as List<object>;
            if(values == null) return;
            if(values.Count < 1) return;
            // A FilterCheckedComboBoxEdit takes the list directly; other checked combos get the
            // values joined into one string.
            if(ccb is FilterCheckedComboBoxEdit) {
                ((FilterCheckedComboBoxEdit)ccb).SetValues(values);
                return;
            }
            // Values are joined with the editor's separator followed by a space: with ',' as
            // separator, [1, 2, 3] becomes "1, 2, 3".
            StringBuilder sb = new StringBuilder();
            sb.Append(string.Format("{0}", values[0]));
            for(int i = 1; i < values.Count; i++) {
                sb.Append(ccb.Properties.SeparatorChar.ToString() + string.Format(" {0}", values[i]));
            }
            ccb.SetEditValue(sb.ToString());
        }
    }
    #endregion
    #region FilterControlConverter
    /// <summary>
    /// Reference converter that offers IListSource references, extended with filterable components
    /// found in the designer's container.
    /// </summary>
    public class FilterControlConverter : ReferenceConverter {
        public FilterControlConverter() : base(typeof(IListSource)) { }
        protected virtual global::System.ComponentModel.IContainer? GetContainer(ITypeDescriptorContext? context) {
            if(context == null)
                return null;
            if(context.Container != null)
                return context.Container;
            return null;
        }
        /// <summary>
        /// Without a context or container the result is null. Otherwise the first entry is null, so
        /// "no source" can be chosen.
        /// </summary>
        public override TypeConverter.StandardValuesCollection GetStandardValues(ITypeDescriptorContext? context) {
            IContainer? container = GetContainer(context);
            if(container == null)
                return null;
            ArrayList values = new ArrayList();
            values.Add(null);
            // Filterable components, DataTables and binding list views are added as they are, and
            // providers contribute their filtered components. This pass does not check for
            // duplicates.
            foreach(IComponent component in container.Components) {
                if(component is IFilteredComponent || component is IFilteredXtraBindingList || component is DataTable || component is IBindingListView) {
                    values.Add(component);
                } else if(component is IFilteredComponentsProvider provider) {
                    values.AddRange(provider.GetFilteredComponents());
                }
            }
            // The base converter's values are added next, but only binding lists, DataTables and
            // binding list views not listed already.
            var defaultSource = base.GetStandardValues(context);
            foreach(object value in defaultSource) {
                if(value is IFilteredXtraBindingList || value is DataTable || value is IBindingListView) {
                    if(!values.Contains(value)) values.Add(value);
                }
            }
            return new TypeConverter.StandardValuesCollection(values);
        }
        public override bool GetStandardValuesSupported(ITypeDescriptorContext? context) {
            return true;
        }
    }
    #endregion
}
