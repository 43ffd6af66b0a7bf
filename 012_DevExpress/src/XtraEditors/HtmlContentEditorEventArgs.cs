using System;
using DevExpress.Accessibility;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
    /// <summary>
    /// Event data raised before an in-place editor opens; setting Cancel keeps the editor from
    /// being shown for FieldName.
    /// </summary>
    public class HtmlContentEditorShowingEventArgs : System.ComponentModel.CancelEventArgs {
        public HtmlContentEditorShowingEventArgs(string fieldName, bool cancel) : base(cancel) {
            this.FieldName = fieldName;
        }

        /// <summary>
        /// Gets the name of the field that will be edited.
        /// </summary>
        public string FieldName { get; }
    }

    /// <summary>
    /// Carries the field name and the new value after an in-place editor changes a field.
    /// </summary>
    public class HtmlContentEditorValueChangedEventArgs : EventArgs {
        string fieldName;
        object value;

        /// <summary>
        /// Initializes a new instance of the HtmlContentEditorValueChangedEventArgs class.
        /// </summary>
        /// <param name="fieldName">A string value that specifies the field name.</param>
        /// <param name="value">An object that specifies the value.</param>
        public HtmlContentEditorValueChangedEventArgs(string fieldName, object value) {
            this.fieldName = fieldName;
            this.value = value;
        }

        /// <summary>
        /// Gets the name of the field that is being edited.
        /// </summary>
        /// <value>A String that specifies name of the field.</value>
        public string FieldName { get { return fieldName; } }

        /// <summary>
        /// Gets the field value that is being edited.
        /// </summary>
        /// <value>An object that represents the value of the field.</value>
        public object Value { get { return this.value; } }
    }

    /// <summary>
    /// Lets a handler swap the repository item used for a field; RepositoryItem is writable so the
    /// handler's choice is read back after the event.
    /// </summary>
    public class CustomEditorEventArgs : EventArgs {
        string fieldName;
        RepositoryItem repositoryItem;

        /// <summary>
        /// Initializes a new instance of the CustomEditorEventArgs class using the specified field name and repository item.
        /// </summary>
        /// <param name="fieldName">A string that specifies the field name.</param>
        /// <param name="repositoryItem">A RepositoryItem object that provides data for editors displayed within an HtmlContentControl.</param>
        public CustomEditorEventArgs(string fieldName, RepositoryItem repositoryItem) {
            this.fieldName = fieldName;
            this.repositoryItem = repositoryItem;
        }

        /// <summary>
        /// Gets the name of the field that is being edited.
        /// </summary>
        /// <value>A String that specifies name of the field.</value>
        public string FieldName { get { return fieldName; } }

        /// <summary>
        /// Gets or sets the repository item that provides data for editors displayed within an HtmlContentControl.
        /// </summary>
        /// <value>A RepositoryItem object that provides data for editors.</value>
        public RepositoryItem RepositoryItem { get { return repositoryItem; } set { repositoryItem = value; } }
    }

    /// <summary>
    /// Display-text event data that records which property the text belongs to.
    /// </summary>
    public class HtmlContentCustomDisplayTextEventArgs : CustomDisplayTextEventArgs {
        /// <summary>
        /// Initializes a new instance of the HtmlContentCustomDisplayTextEventArgs class.
        /// </summary>
        public HtmlContentCustomDisplayTextEventArgs() : this(string.Empty, null, string.Empty) { }

        /// <summary>
        /// Initializes a new instance of the HtmlContentCustomDisplayTextEventArgs class using the specified property name, value, and display text.
        /// </summary>
        /// <param name="properyName">A string that specifies the property name.</param>
        /// <param name="value">An object that is a raw value.</param>
        /// <param name="displayText">A string that represents the display text.</param>
        public HtmlContentCustomDisplayTextEventArgs(string properyName, object value, string displayText) : base(value, displayText) {
            PropertyName = properyName;
        }

        /// <summary>
        /// Gets the name of the property.
        /// </summary>
        /// <value>A string that specifies the property name.</value>
        public string PropertyName { get; internal set; }
        /// <summary>
        /// Refills one instance in place so it can be reused across many fields rather than
        /// allocated per call.
        /// </summary>
        protected internal void SetArgs(string properyName, object value, string displayText) {
            SetValue(value);
            DisplayText = displayText;
            PropertyName = properyName;
        }
    }

    /// <summary>
    /// Lets a handler supply the value shown for a property; the settable Value carries the
    /// handler's answer back.
    /// </summary>
    public class HtmlContentCustomFieldValueEventArgs : EventArgs {
        /// <summary>
        /// Initializes a new instance of the HtmlContentCustomFieldValueEventArgs class.
        /// </summary>
        public HtmlContentCustomFieldValueEventArgs() : this(string.Empty, null) { }

        /// <summary>
        /// Initializes a new instance of the HtmlContentCustomFieldValueEventArgs class. 
        /// </summary>
        /// <param name="properyName">A String representing the property name.</param>
        /// <param name="value">An object that is a raw value.</param>
        public HtmlContentCustomFieldValueEventArgs(string properyName, object value) {
            Value = value;
            PropertyName = properyName;
        }

        /// <summary>
        /// Gets the name of the property.
        /// </summary>
        /// <value>A string that specifies the property name.</value>
        public string PropertyName { get; protected set; }

        /// <summary>
        /// Gets or sets the field value that is displayed in an HtmlContentControl.
        /// </summary>
        /// <value>An object that represents the field value.</value>
        public object Value { get; set; }

        /// <summary>
        /// Reuses the instance for the next property instead of allocating new event data.
        /// </summary>
        protected internal void SetArgs(string propertyName, object value) {
            PropertyName = propertyName;
            Value = value;
        }

        /// <summary>
        /// Reads the handler's value and then clears both members, so a reused instance does not
        /// keep the last value alive or leak it into the next request.
        /// </summary>
        protected internal object GetValueAndCleanUp() {
            var value = Value;
            Value = null;
            PropertyName = null;
            return value;
        }
    }

    /// <summary>
    /// Accessibility object for the control; it exposes a single "document" child built from the
    /// HTML root element.
    /// </summary>
    public class HtmlContentControlAccessible : BaseControlAccessible {
        HtmlContentControl HtmlContentControl;
        DxHtmlRootElement RootElement { get { return ((IDxHtmlClient)HtmlContentControl).Element; } }
        public BaseAccessible RootAccessible { get; protected set; }
        public HtmlContentControlAccessible(HtmlContentControl control)
            : base(control) {
            HtmlContentControl = control;
        }
        /// <summary>
        /// Reports exactly one child, keyed "document", which OnChildrenCountChanged then creates.
        /// </summary>
        protected override ChildrenInfo GetChildrenInfo() {
            ChildrenInfo info = new ChildrenInfo();
            info["document"] = 1;
            return info;
        }
        /// <summary>
        /// Rebuilds the root accessible object each time the child count changes and keeps a
        /// reference in RootAccessible.
        /// </summary>
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            this.AddChild(RootAccessible = DxHtmlBaseAccessible.CreateDxHtmlAccessible(HtmlContentControl, null));
        }
        /// <summary>
        /// Drops the control and root references after base cleanup so the accessible object does
        /// not keep them alive.
        /// </summary>
        public override void Dispose() {
            base.Dispose();
            HtmlContentControl = null;
            this.RootAccessible = null;
        }
    }

}
