#nullable disable
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using System.ComponentModel;
using DevExpress.Utils.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using DevExpress.Utils.Base;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.Accessibility;
using DevExpress.Utils.Serializing;
namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// A collection of RadioGroupItem objects.
    /// </summary>
    [ListBindable(false)]
    public class RadioGroupItemCollection : CollectionBase, IEnumerable<RadioGroupItem> {
        /// <summary>
        /// Nesting depth of BeginUpdate calls. Events are suppressed while it is not zero.
        /// </summary>
        private int lockUpdate;
        /// <summary>
        /// Occurs after the RadioGroupItemCollection has been changed.
        /// </summary>
        public event CollectionChangeEventHandler CollectionChanged;
        /// <summary>
        /// Initializes a new instance of the RadioGroupItemCollection class.
        /// </summary>
        public RadioGroupItemCollection() {
            lockUpdate = 0;
        }
        /// <summary>
        /// Gets or sets an item at the specified position.
        /// </summary>
        [Description("Gets or sets an item at the specified position.")]
        public RadioGroupItem this[int index] {
            get {
                return List[index] as RadioGroupItem;
            }
            set {
                List[index] = value;
            }
        }
        /// <summary>
        /// Returns a RadioGroupItem with the specified value.
        /// </summary>
        /// <param name="value">A RadioGroupItem value.</param>
        /// <returns>A RadioGroupItem or null.</returns>
        public RadioGroupItem GetItemByValue(object value) {
            // A null argument matches only an item whose Value is null. Otherwise Equals on the
            // item's value decides, and with duplicate values the first item wins.
            foreach(RadioGroupItem item in List) {
                if(item.Value == null) {
                    if(value != null) continue;
                    return item;
                }
                if(item.Value.Equals(value)) return item;
            }
            return null;
        }
        /// <summary>
        /// Returns a RadioGroupItem index with the specified value.
        /// </summary>
        /// <param name="value">A RadioGroupItem value.</param>
        /// <returns>An index of the specified RadioGroupItem.</returns>
        public int GetItemIndexByValue(object value) {
            // Uses the same matching rules as GetItemByValue and returns -1 when nothing matches.
            for(int i = 0; i < Count; i++) {
                RadioGroupItem item = this[i];
                if(item.Value == null) {
                    if(value == null) return i;
                    continue;
                }
                if(item.Value.Equals(value)) return i;
            }
            return -1;
        }
        /// <summary>
        /// Populates the items with attributes copied from the specified collection.
        /// </summary>
        /// <param name="collection">An existing item collection.</param>
        public virtual void Assign(RadioGroupItemCollection collection) {
            // A null source leaves the collection untouched. Otherwise the items are replaced by
            // clones, so no item is shared, and one Refresh is raised.
            if(collection == null) return;
            BeginUpdate();
            try {
                Clear();
                for(int i = 0; i < collection.Count; i++) {
                    Add(collection[i].Clone() as RadioGroupItem);
                }
            } finally {
                EndUpdate();
            }
        }
        /// <summary>
        /// Converts an enumeration value to the corresponding radio group item.
        /// </summary>
        /// <param name="enumType">An enumeration type.</param>
        public void AddEnum(Type enumType) {
            AddEnum(enumType, (Converter<object, string>)null);
        }
        /// <summary>
        /// Converts an enumeration value to the corresponding radio group item.
        /// </summary>
        /// <typeparam name="TEnum">An enumeration type.</typeparam>
        public void AddEnum<TEnum>() {
            this.AddEnum<TEnum>((Converter<TEnum, string>)null);
        }
        /// <summary>
        /// Converts an enumeration value to the corresponding radio group item.
        /// </summary>
        /// <param name="enumType">An enumeration type.</param>
        /// <param name="displayTextConverter">A converter that converts an enumeration value to a string value.</param>
        public void AddEnum(Type enumType, Converter<object, string> displayTextConverter) {
            // Without a converter, the display text comes from EnumDisplayTextHelper.
            if(displayTextConverter == null) displayTextConverter = v => EnumDisplayTextHelper.GetDisplayText(v);
            BeginUpdate();
            try {
                Array values = EnumDisplayTextHelper.GetEnumValues(enumType);
                foreach(object val in values) {
                    Add(new RadioGroupItem(val, displayTextConverter(val)));
                }
            } finally {
                EndUpdate();
            }
        }
        /// <summary>
        /// Converts an enumeration value to the corresponding radio group item.
        /// </summary>
        /// <typeparam name="TEnum">An enumeration type.</typeparam>
        /// <param name="displayTextConverter">A converter that converts an enumeration value to a string value.</param>
        public void AddEnum<TEnum>(Converter<TEnum, string> displayTextConverter) {
            if(displayTextConverter == null) displayTextConverter = v => EnumDisplayTextHelper.GetDisplayText(v);
            BeginUpdate();
            try {
                TEnum[] values = EnumDisplayTextHelper.GetEnumValues<TEnum>();
                foreach(var val in values) {
                    Add(new RadioGroupItem(val, displayTextConverter(val)));
                }
            } finally {
                EndUpdate();
            }
        }
        /// <summary>
        /// Adds a range of items to the end of the RadioGroupItemCollection.
        /// </summary>
        /// <param name="items">The items to be added to the collection.</param>
        public virtual void AddRange(RadioGroupItem[] items) {
            // Wrapped in an update, so adding many items raises a single Refresh.
            BeginUpdate();
            try {
                foreach(RadioGroupItem item in items)
                    Add(item);
            } finally {
                EndUpdate();
            }
        }
        /// <summary>
        /// Adds an item to the end of the RadioGroupItemCollection.
        /// </summary>
        /// <param name="item">The RadioGroupItem object to be added to the collection.</param>
        public virtual void Add(RadioGroupItem item) {
            List.Add(item);
        }
        /// <summary>
        /// Inserts an item into the RadioGroupItemCollection at the given index.
        /// </summary>
        /// <param name="item">The object to be inserted.</param>
        /// <param name="index">The zero-based index.</param>
        public virtual void Insert(int index, RadioGroupItem item) {
            List.Insert(index, item);
        }
        /// <summary>
        /// Removes a specified item from the RadioGroupItemCollection.
        /// </summary>
        /// <param name="item">The object to remove from the RadioGroupItemCollection.</param>
        public virtual void Remove(RadioGroupItem item) {
            List.Remove(item);
        }
        /// <summary>
        /// Returns the index of a specific item.
        /// </summary>
        /// <param name="item">The RadioGroupItem for which to return the index.</param>
        /// <returns>The zero-based index of the specified item or -1 if the item is not found.</returns>
        public int IndexOf(RadioGroupItem item) {
            return List.IndexOf(item);
        }
        /// <summary>
        /// Disables notification of the Collection.Changed event.
        /// </summary>
        public virtual void BeginUpdate() {
            lockUpdate ++;
        }
        /// <summary>
        /// Re-Enables notification of the Collection.Changed event.
        /// </summary>
        public virtual void EndUpdate() {
            // Refresh fires only when the outermost EndUpdate brings the count back to zero. Each
            // BeginUpdate needs a matching EndUpdate, which is why callers use finally.
            if(--lockUpdate == 0) RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Refresh, null));
        }
        /// <summary>
        /// Subscribing makes edits inside an item raise a Refresh on the collection.
        /// </summary>
        protected override void OnInsertComplete(int index, object value) {
            RadioGroupItem item = value as RadioGroupItem;
            item.Changed += new EventHandler(OnItemChanged);
            RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Add, value));
        }
        protected override void OnRemoveComplete(int index, object value) {
            RadioGroupItem item = value as RadioGroupItem;
            // Detaching releases the removed item's reference to this collection, and its later
            // edits raise nothing here.
            item.Changed -= new EventHandler(OnItemChanged);
            RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Remove, value));
        }
        /// <summary>
        /// A replacement moves the subscription from the old item to the new one and reports
        /// Refresh, not Remove and Add.
        /// </summary>
        protected override void OnSetComplete(int index, object oldValue, object newValue) {
            RadioGroupItem item = oldValue as RadioGroupItem;
            item.Changed -= new EventHandler(OnItemChanged);
            item = newValue as RadioGroupItem;
            item.Changed += new EventHandler(OnItemChanged);
            RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Refresh, newValue));
        }
        /// <summary>
        /// Items are removed one by one, from the end so indexes stay valid, so each one gets
        /// OnRemoveComplete and its Changed handler is detached. Per-item events are held back
        /// until a single Refresh in EndUpdate.
        /// </summary>
        protected override void OnClear() {
            if(Count == 0) return;
            BeginUpdate();
            try {
                for(int i = Count - 1; i >= 0; i--) {
                    RemoveAt(i);
                }
            } finally {
                EndUpdate();
            }
        }
        /// <summary>
        /// CollectionBase still calls this after OnClear, so Clear raises a second Refresh. An
        /// already empty collection raises only this one.
        /// </summary>
        protected override void OnClearComplete() {
            RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Refresh, null));
        }
        /// <summary>
        /// An event-handling method that performs additional processing after one of the items inside the collection is modified.
        /// </summary>
        /// <param name="sender">The modified item.</param>
        /// <param name="e">An EventArgs object that contains the event data.</param>
        protected virtual void OnItemChanged(object sender, EventArgs e) {
            RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Refresh, sender));
        }
        /// <summary>
        /// Notifies the CollectionChanged event subscribers that this collection has been changed.
        /// </summary>
        /// <param name="e">A CollectionChangedEventArgs that contains the event data.</param>
        protected virtual void RaiseCollectionChanged(CollectionChangeEventArgs e) {
            // Events raised during an update are dropped, not queued. The Refresh from EndUpdate
            // stands in for them.
            if(lockUpdate != 0) return;
            if(CollectionChanged != null)
                CollectionChanged(this, e);
        }
        #region IEnumerable<RadioGroupItem> Members

        IEnumerator<RadioGroupItem> IEnumerable<RadioGroupItem>.GetEnumerator() {
            // Enumerates InnerList directly. Changing the collection during enumeration makes the
            // ArrayList enumerator throw.
            foreach(RadioGroupItem item in InnerList)
                yield return item;
        }

        #endregion
    }
    /// <summary>
    /// Represents a single item of the RadioGroup control.
    /// </summary>
    [TypeConverter("DevExpress.XtraEditors.Design.RadioGroupItemTypeConverter, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a")]
    public class RadioGroupItem : ICloneable {
        #region Fields
        object _value, _tag;
        string description, accessibleName;
        bool enabled;
        #endregion
        #region Events
        public event EventHandler Changed;
        #endregion
        #region Ctors
        /// <summary>
        /// The default item has a null value and an empty description, and is enabled.
        /// </summary>
        public RadioGroupItem() : this(null, string.Empty, true) { }
        public RadioGroupItem(object value, [Localizable(true)]string description) : this(value, description, true) { }
        public RadioGroupItem(object value, [Localizable(true)]string description, bool enabled) : this(value, description, enabled, null) { }
        public RadioGroupItem(object value, [Localizable(true)]string description, bool enabled, object tag) : this(value, description, enabled, tag, null) { }
        public RadioGroupItem(object value, [Localizable(true)]string description, bool enabled, object tag, string accessibleName) {
            this._value = value;
            this._tag = tag;
            // Description is never null.
            this.description = description == null ? string.Empty : description;
            this.enabled = enabled;
            this.accessibleName = accessibleName;
        }
        #endregion
        #region Properties
        /// <summary>
        /// Gets or sets the value associated with the current item.
        /// </summary>
        [Description("Gets or sets the value associated with the current item."),
        DXCategory("Data"),
        Editor(typeof(DevExpress.Utils.Editors.UIObjectEditor), typeof(UITypeEditor))]
        public virtual object Value {
            get { return _value; }
            set {
                // Values are compared by reference. Two separately boxed 5s are different objects,
                // so assigning one over the other still raises Changed.
                if(Value == value) return;
                _value = value;
                ItemChanged();
            }
        }
        /// <summary>
        /// Gets or sets the item’s caption.
        /// </summary>
        [Description("Gets or sets the item’s caption."),
        DXCategory("Appearance"), Localizable(true)]
        public virtual string Description {
            get { return description; }
            set {
                // Null is stored as an empty string. Setting null over an empty description raises
                // no Changed.
                if(value == null) value = string.Empty;
                if(Description == value) return;
                description = value;
                ItemChanged();
            }
        }
        /// <summary>
        /// Gets or sets whether the item is enabled.
        /// </summary>
        [Description("Gets or sets whether the item is enabled."),
        DXCategory("Behavior"), DefaultValue(true)]
        public virtual bool Enabled {
            get { return enabled; }
            set {
                if(Enabled == value) return;
                enabled = value;
                ItemChanged();
            }
        }
        /// <summary>
        /// Gets or sets the object’s name used by accessibility client applications.
        /// </summary>
        [Description("Gets or sets the object’s name used by accessibility client applications."),
        DXCategory("Accessibility"), DefaultValue(null), Localizable(true)]
        public virtual string AccessibleName {
            get { return accessibleName; }
            set {
                if(AccessibleName == value) return;
                accessibleName = value;
                ItemChanged();
            }
        }
        /// <summary>
        /// Gets or sets an object that contains custom data for the current RadioGroupItem object.
        /// </summary>
        [Description("Gets or sets an object that contains custom data for the current RadioGroupItem object."),
        DXCategory("Data"), DefaultValue(null),
        Editor(typeof(DevExpress.Utils.Editors.UIObjectEditor), typeof(UITypeEditor))]
        public virtual object Tag {
            get { return _tag; }
            // Changing Tag raises no Changed, so the collection is not notified.
            set { _tag = value; }
        }
        #endregion
        #region ICloneable Members
        public virtual object Clone() {
            // A shallow copy: Value and Tag objects are shared with the original.
            return new RadioGroupItem(Value, Description, Enabled, Tag, AccessibleName);
        }
        #endregion
        protected virtual void ItemChanged() {
            if(Changed != null)
                Changed(this, EventArgs.Empty);
        }
        public override string ToString() {
            // An empty Description falls back to the type name from object.ToString.
            if(Description != string.Empty) return Description;
            return base.ToString();
        }
    }
}
