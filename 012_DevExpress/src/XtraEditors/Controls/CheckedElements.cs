using System.Drawing;
using System.Collections;
using DevExpress.Utils;
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors.DXErrorProvider;
using System.Linq;
using DevExpress.XtraEditors.Repository;
using System.Collections.Generic;
namespace DevExpress.XtraEditors.Controls {
    using DevExpress.Utils;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.Data;
    using System.Resources;
    using DevExpress.Skins;
    using DevExpress.LookAndFeel;
    using System.ComponentModel;
    using System.ComponentModel.Design;


#region LookUpColumnInfo
    /// <summary>
    /// Column description for lookup drop-downs. Every property setter raises Changed only when the
    /// value actually differs, so the owning collection is notified once per real edit.
    /// </summary>
    public class LookUpColumnInfo {
        private int fWidth, fMaxWidth;
        protected DevExpress.Utils.FormatInfo fFormat;
        string fFieldName;
        string fCaption;
        DevExpress.Utils.HorzAlignment fAlignment;
        ColumnFlags fColumnFlags;
        DevExpress.Data.ColumnSortOrder fSortOrder;
        LookUpColumnInfoCollection owner;
        private static int generatorIndex;
        private DevExpress.Data.Utils.AnnotationAttributes annotationAttributes;
        private Type enumType;

        [Flags]
        enum ColumnFlags {
            Visible = 0x001,
            ImageColumnTypeResolved = 0x100,
            Image = 0x010,
            SvgImage = 0x020,
            CheckBox = 0x1000
        }
        /// <summary>
        /// A checkbox column counts as visible even when the Visible flag is cleared, because the
        /// Visible getter tests both bits.
        /// </summary>
        internal bool IsCheckBoxColumn => (fColumnFlags & ColumnFlags.CheckBox) == ColumnFlags.CheckBox;
        internal void ResetCheckboxColumn() => fColumnFlags &= ~ColumnFlags.CheckBox;
        /// <summary>
        /// Marking also sets Visible, so the column stays shown after ResetCheckboxColumn clears
        /// only the CheckBox bit.
        /// </summary>
        internal void MarkAsCheckboxColumn() {
            fColumnFlags |= ColumnFlags.Visible | ColumnFlags.CheckBox;
            fAlignment = HorzAlignment.Center;
        }
        /// <summary>
        /// The counter is static and shared by all instances, so default names keep growing across
        /// the whole process. For example, the third parameterless column created gets the
        /// localized default name followed by 3.
        /// </summary>
        public LookUpColumnInfo()
            : this(string.Format("{0}{1}", Localizer.Active.GetLocalizedString(StringId.LookUpColumnDefaultName), ++generatorIndex)) { }
        public LookUpColumnInfo(string fieldName)
            : this(fieldName, 20) { }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public LookUpColumnInfo(string fieldName, int width)
            : this(fieldName, fieldName, width) { }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public LookUpColumnInfo(string fieldName, int width, string caption)
            : this(fieldName, caption, width) { }
        public LookUpColumnInfo(string fieldName, string caption)
            : this(fieldName, caption, 20) { }
        public LookUpColumnInfo(string fieldName, string caption, int width)
            : this(fieldName, caption, width, FormatType.None, string.Empty, true, HorzAlignment.Default) { }
        public LookUpColumnInfo(string fieldName, string caption, int width, FormatType formatType, string formatString, bool visible, HorzAlignment alignment)
            : this(fieldName, caption, width, formatType, formatString, visible, alignment, ColumnSortOrder.None) { }
        public LookUpColumnInfo(string fieldName, string caption, int width, FormatType formatType, string formatString, bool visible, HorzAlignment alignment, ColumnSortOrder sortOrder)
            : this(fieldName, caption, width, formatType, formatString, visible, alignment, sortOrder, DefaultBoolean.Default) { }
        private DefaultBoolean allowSort = DefaultBoolean.Default;
        public LookUpColumnInfo(string fieldName, string caption, int width, FormatType formatType, string formatString, bool visible, HorzAlignment alignment, ColumnSortOrder sortOrder, DefaultBoolean allowSort) {
            this.fFormat = new DevExpress.Utils.FormatInfo();
            this.fFormat.FormatType = formatType;
            this.fFormat.FormatString = formatString;
            this.allowSort = allowSort;
            this.fFieldName = fieldName;
            this.fWidth = width;
            this.fCaption = caption;
            if(visible) this.fColumnFlags |= ColumnFlags.Visible;
            this.fAlignment = alignment;
            this.fSortOrder = sortOrder;
            owner = null;
        }
        public override string ToString() {
            return string.Format("{0} (\"{1}\")", Caption, FieldName);
        }
        /// <summary>
        /// Restores saved popup layout. A null save info leaves the column unchanged. Values bypass
        /// the setters, so no clamping and no change notification happen.
        /// </summary>
        internal void Init(LookUpColumnPopupSaveInfo colInfo) {
            if(colInfo == null) return;
            this.fWidth = colInfo.Width;
            this.fMaxWidth = colInfo.MaxWidth;
            this.fSortOrder = colInfo.SortOrder;
        }
        /// <summary>
        /// Compares the same fields that GetHash combines. Keep the two lists in step, or equal
        /// columns could hash differently. The enum type and annotation attributes are not part of
        /// either.
        /// </summary>
        internal bool Equal(LookUpColumnInfo source) {
            if(source == null) return false;
            return 
                fFormat.FormatType == source.fFormat.FormatType && fFormat.FormatString == source.fFormat.FormatString &&
                fWidth == source.fWidth && fMaxWidth == source.fMaxWidth && fFieldName == source.fFieldName && fCaption == source.fCaption &&
                fAlignment == source.fAlignment && fColumnFlags == source.fColumnFlags && allowSort == source.allowSort && fSortOrder == source.fSortOrder;
        }
        internal int GetHash() {
            return HashCodeHelper.CalculateGeneric((int)fFormat.FormatType, fFormat.FormatString, fWidth, fMaxWidth, fFieldName, fCaption, (int)fAlignment, (int)fColumnFlags, (int)allowSort, (int)fSortOrder);
        }
        /// <summary>
        /// Copies every compared field and then raises a single Changed, rather than one per
        /// property. A null source is ignored.
        /// </summary>
        public virtual void Assign(LookUpColumnInfo source) {
            if(source == null) return;
            this.fFormat.Assign(source.fFormat);
            this.fWidth = source.Width;
            this.fMaxWidth = source.MaxWidth;
            this.fFieldName = source.FieldName;
            this.fCaption = source.Caption;
            this.fAlignment = source.Alignment;
            this.fColumnFlags = source.fColumnFlags;
            allowSort = source.AllowSort;
            this.fSortOrder = source.SortOrder;
            Changed();
        }
        /// <summary>
        /// Scales the stored widths directly for DPI. The setters and their MinColumnWidth and
        /// MaxWidth clamps are skipped, and no change is raised.
        /// </summary>
        protected internal virtual void ScaleProperties(DevExpress.Utils.DPI.ScaleHelper scaleHelper) {
            this.fWidth = scaleHelper.ScaleHorizontal(fWidth);
            this.fMaxWidth = scaleHelper.ScaleHorizontal(fMaxWidth);
        }
        internal bool IsImageColumn => (fColumnFlags & ColumnFlags.Image) == ColumnFlags.Image;
        internal bool IsSvgImageColumn => (fColumnFlags & ColumnFlags.SvgImage) == ColumnFlags.SvgImage;
        /// <summary>
        /// The column type is queried only once. After ImageColumnTypeResolved is set, later calls
        /// return the cached answer even if the field's type changes. An SVG type sets both Image
        /// and SvgImage, so IsImageColumn is true for it too.
        /// </summary>
        internal bool EnsureIsImageColumn(Func<string, Type> getColumnType) {
            if((fColumnFlags & ColumnFlags.ImageColumnTypeResolved) == 0) {
                var columnType = getColumnType(fFieldName);
                if(typeof(Image).IsAssignableFrom(columnType))
                    fColumnFlags |= ColumnFlags.Image;
                if(typeof(DevExpress.Utils.Svg.SvgImage).IsAssignableFrom(columnType))
                    fColumnFlags |= ColumnFlags.Image | ColumnFlags.SvgImage;
                // An explicit alignment set by the user is kept. Only Default becomes Center for
                // image columns.
                if(IsImageColumn && fAlignment == HorzAlignment.Default)
                    fAlignment = HorzAlignment.Center;
                fColumnFlags |= ColumnFlags.ImageColumnTypeResolved;
            }
            return IsImageColumn;
        }
        /// <summary>
        /// Resets format and alignment before applying type-based defaults, so any earlier format
        /// or alignment is overwritten.
        /// </summary>
        protected internal virtual void SetFormatInfo(Type columnType) {
            FormatType = FormatType.None;
            FormatString = string.Empty;
            this.Alignment = HorzAlignment.Near;
            switch(Type.GetTypeCode(columnType)) {
                // DateTime returns early, so the image checks below never run for it. The pattern
                // comes from the current culture at the time of the call.
                case TypeCode.DateTime:
                    FormatType = DevExpress.Utils.FormatType.DateTime;
                    FormatString = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern;
                    return;
                case TypeCode.Byte:
                case TypeCode.SByte:
                case TypeCode.Decimal:
                case TypeCode.Double:
                case TypeCode.Int16:
                case TypeCode.Int32:
                case TypeCode.Int64:
                case TypeCode.Single:
                case TypeCode.UInt16:
                case TypeCode.UInt32:
                case TypeCode.UInt64:
                    FormatType = DevExpress.Utils.FormatType.Numeric;
                    // Numbers align to the far side unless an enum type was recorded, because enum
                    // values are shown as text.
                    Alignment = enumType == null ? HorzAlignment.Far : HorzAlignment.Near;
                    FormatString = string.Empty;
                    break;
            }
            // Image checks run after the type-code switch, so for image types they override the
            // Near alignment set above.
            if(typeof(Image).IsAssignableFrom(columnType)) {
                this.fColumnFlags |= ColumnFlags.Image;
                this.Alignment = HorzAlignment.Center;
            }
            if(typeof(DevExpress.Utils.Svg.SvgImage).IsAssignableFrom(columnType)) {
                this.fColumnFlags |= ColumnFlags.Image | ColumnFlags.SvgImage;
                this.Alignment = HorzAlignment.Center;
            }
        }
        [
        DefaultValue(DefaultBoolean.Default),
        DXCategory(CategoryName.Behavior),
        Description("Gets or sets whether the column supports data sorting.")
        ]
        public DefaultBoolean AllowSort {
            get { return allowSort; }
            set {
                if(AllowSort == value) return;
                allowSort = value;
                Changed();
            }
        }
        [
        DefaultValue(20),
        DXCategory(CategoryName.Layout),
        Description("Gets or sets the width of the current column.")
        ]
        public int Width {
            get { return fWidth; }
            // The value is clamped before comparing, so Changed fires only if the clamped width
            // differs. Example: with MaxWidth 100, setting 150 stores 100 and setting 2 stores 5.
            // A MaxWidth of 0 means no upper limit.
            set {
                value = Math.Max(MinColumnWidth, value);
                if(MaxWidth > 0) value = Math.Min(MaxWidth, value);
                if(value == Width) return;
                fWidth = value;
                Changed();
            }
        }
        [
        DefaultValue(0),
        DXCategory(CategoryName.Layout),
        Browsable(false),
        Description("")
        ]
        public int MaxWidth {
            get { return fMaxWidth; }
            set {
                // Any value below MinColumnWidth, including 0, is stored as 5. Once assigned
                // through this setter, MaxWidth therefore always caps Width.
                value = Math.Max(MinColumnWidth, value);
                if(value == MaxWidth) return;
                fMaxWidth = value;
                Changed();
            }
        }
        [
        DefaultValue(DevExpress.Utils.FormatType.None),
        DXCategory(CategoryName.Format),
        Description("Gets or sets the type of formatting applied when displaying column values.")
        ]
        public DevExpress.Utils.FormatType FormatType {
            get { return fFormat.FormatType; }
            set {
                if(FormatType == value) return;
                fFormat.FormatType = value;
                Changed();
            }
        }
        [
        DefaultValue(""),
        DXCategory(CategoryName.Format),
        Localizable(true),
        Description("Specifies the pattern used to format column values when the LookUpColumnInfo.FormatType is not set to FormatType.None.")
        ]
        public string FormatString {
            get { return fFormat.FormatString; }
            set {
                if(FormatString == value) return;
                fFormat.FormatString = value;
                Changed();
            }
        }
        [
        DefaultValue(HorzAlignment.Default),
        DXCategory(CategoryName.Appearance),
        Description("Gets or sets the horizontal alignment of column values within the current column.")
        ]
        public HorzAlignment Alignment {
            get { return fAlignment; }
            set {
                if(this.Alignment == value) return;
                fAlignment = value;
                Changed();
            }
        }
        [
        DefaultValue(true),
        DXCategory(CategoryName.Behavior),
        Description("Gets or sets the visibility of the current column.")
        ]
        public bool Visible {
            // True when either the Visible or CheckBox flag is set. The setter touches only
            // Visible, so hiding a checkbox column has no visible effect.
            get { return(fColumnFlags & (ColumnFlags.Visible | ColumnFlags.CheckBox)) != 0; }
            set {
                if(Visible == value) return;
                if(value) fColumnFlags |= ColumnFlags.Visible;
                else fColumnFlags &= ~ColumnFlags.Visible;
                Changed();
            }
        }
        [
        DefaultValue(DevExpress.Data.ColumnSortOrder.None),
        DXCategory(CategoryName.Data),
        Description("Gets or sets the sort order applied to the current column.")
        ]
        public DevExpress.Data.ColumnSortOrder SortOrder {
            get { return fSortOrder; }
            set {
                if(SortOrder == value) return;
                fSortOrder = value;
                Changed();
            }
        }
        internal static int MinColumnWidth { get { return 5; } }
        [
        DefaultValue(""),
        DXCategory(CategoryName.Appearance),
        Localizable(true),
        Description("Gets or sets the column’s caption.")
        ]
        public string Caption {
            get { return fCaption; }
            set {
                // Null is normalized to an empty string, so Caption never returns null after being
                // set.
                if(value == null) value = string.Empty;
                if(Caption == value) return;
                fCaption = value;
                Changed();
            }
        }
        [
        DefaultValue(""),
        DXCategory(CategoryName.Data),
        TypeConverter("DevExpress.XtraEditors.Design.LookUpColumnDataMemberTypeConverter, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a"),
        Description("Gets or sets the field name whose values are displayed in the column.")
        ]
        public string FieldName {
            get { return fFieldName; }
            set {
                if(value == null) value = string.Empty;
                if(FieldName == value) return;
                fFieldName = value;
                Changed();
            }
        }
        protected virtual void Changed() {
            if(Owner != null)
                Owner.OnItemChanged(this);
        }
        protected internal LookUpColumnInfoCollection Owner {
            get { return owner; }
            set { owner = value; }
        }
        /// <summary>
        /// Requires an owner. Calling this on a column not yet added to a collection dereferences a
        /// null Owner.
        /// </summary>
        public object GetOwner() {
            return Owner.GetOwnerControl();
        }
        /// <summary>
        /// The attributes are built once from the matching data column and then cached. Returns
        /// false when no column with this field name exists.
        /// </summary>
        internal bool EnsureAnnotationAttributes(DevExpress.Data.DataColumnInfoCollection dataColumnInfos) {
            if(annotationAttributes == null && dataColumnInfos != null) {
                var column = dataColumnInfos[fFieldName];
                if(column != null) {
                    annotationAttributes = new DevExpress.Data.Utils.AnnotationAttributes(column.PropertyDescriptor);
                }
            }
            return annotationAttributes != null;
        }
        /// <summary>
        /// An explicit caption takes precedence. Annotation captions are used only when Caption is
        /// null or empty.
        /// </summary>
        internal string GetColumnCaption() {
            string caption = Caption;
            if(annotationAttributes != null && string.IsNullOrEmpty(caption))
                caption = DevExpress.Data.Utils.AnnotationAttributes.GetColumnCaption(annotationAttributes);
            return caption ?? Caption;
        }
        /// <summary>
        /// An explicit enumType argument is applied first. An enum type from the attributes then
        /// overrides it, but only when it is a real enum.
        /// </summary>
        internal void CheckEnumType(DevExpress.Data.Utils.AnnotationAttributes.ColumnOptions columnOptions, Type enumType = null) {
            if(enumType != null)
                this.enumType = enumType;
            if(columnOptions.Attributes != null && columnOptions.Attributes.EnumType != null) {
                if(EnumDisplayTextHelper.IsEnum(columnOptions.Attributes.EnumType))
                    this.enumType = columnOptions.Attributes.EnumType;
                annotationAttributes = columnOptions.Attributes;
            }
        }
        internal bool TryGetEnumDisplayText(object obj, out string displayText) {
            displayText = null;
            // Raw numeric values are converted to the recorded enum type first, so stored integers
            // get enum display text.
            if(enumType != null)
                obj = Enum.ToObject(enumType, obj);
            if(EnumDisplayTextHelper.IsEnum(enumType ?? obj.GetType()))
                displayText = EnumDisplayTextHelper.GetCachedDisplayText(obj);
            return displayText != null;
        }
    }
#endregion
#if DEVEXPRESS_INTERNALS // ShowAllElement, BlanksElement, ComboBoxItemCollection: the vendor's checked list and filtering internals
    /// <summary>
    /// Value of the "select all" item in a checked list. Items are recognized by this value type
    /// rather than by caption.
    /// </summary>
    sealed class ShowAllElement {
        internal CheckedListBoxItemCollection items;
        readonly CheckedListBoxControl control;
        internal static bool IsShowAllItem(CheckedListBoxItem allItem) {
            return allItem != null && allItem.Value is ShowAllElement;
        }
        internal static CheckedListBoxItem FindItem(CheckedListBoxControl control) {
            return control.Items.FirstOrDefault(item => item.Value is ShowAllElement);
        }
        internal static CheckedListBoxItem FindItem(CheckedListBoxItemCollection items) {
            return items.FirstOrDefault(item => item.Value is ShowAllElement);
        }
        internal static CheckedListBoxItem CreateItem(CheckedListBoxControl control, IBaseCollectionValueViewModel viewModel) {
            return CreateItem(control, viewModel.SelectAllName);
        }
        internal static CheckedListBoxItem CreateItem(CheckedListBoxControl control, RepositoryItemCheckedComboBoxEdit editor) {
            return CreateItem(control, editor.SelectAllItemCaption);
        }
        static CheckedListBoxItem CreateItem(CheckedListBoxControl control, string caption) {
            return new CheckedListBoxItem(new ShowAllElement(control, caption));
        }
        internal static void UpdateCheckState(CheckedListBoxItem allItem) {
            var value = allItem.Value as ShowAllElement;
            value.UpdateCheckStateElement(allItem, false);
        }

        private readonly string caption = string.Empty;
        ShowAllElement(CheckedListBoxControl control, string caption) {
            this.items = control.Items;
            this.control = control;
            this.caption = caption;
        }
        /// <summary>
        /// Falls back to the localized "show all" text when no caption was given.
        /// </summary>
        public sealed override string ToString() {
            if(caption == null || caption == string.Empty)
                return Localizer.Active.GetLocalizedString(StringId.FilterShowAll);
            return caption;
        }
        /// <summary>
        /// The all item's state mirrors the other enabled items. The item-changed notification can
        /// be suppressed when it is only being refreshed.
        /// </summary>
        public void UpdateCheckStateElement(CheckedListBoxItem allItem, bool raiseChanged = true) {
            if(IsShowAllItem(allItem)) {
                allItem.SetCheckStateCore(ItemsCheckStyle(), raiseChanged);
            }
        }
        /// <summary>
        /// Pushes the all item's state to every enabled item, leaving disabled items as they were.
        /// Per-item notifications are suppressed and a single UpdateItemsChanged is raised inside
        /// the BeginUpdate/EndUpdate block.
        /// </summary>
        public void UpdateCheckStateItems(CheckedListBoxItem allItem) {
            if(IsShowAllItem(allItem)) {
                var checkState = allItem.CheckState;
                control.BeginUpdate();
                control.ResetCheckedIndices();
                for(int i = 0; i < items.Count; i++) {
                    if(!ReferenceEquals(items[i], allItem) && items[i].Enabled) {
                        items[i].SetCheckStateCore(checkState, false);
                    }
                }
                items.UpdateItemsChanged();
                control.EndUpdate();

            }
        }
        /// <summary>
        /// Returns the shared state of enabled items, excluding the all item. Example: Checked,
        /// Checked, Unchecked gives Indeterminate, and all Checked gives Checked. With no enabled
        /// items, the result is Unchecked.
        /// </summary>
        internal CheckState ItemsCheckStyle() {
            CheckState? checkState = null;
            for(int i = 0; i < items.Count; i++) {
                var it = items[i];
                if(!(it.Value is ShowAllElement) && it.Enabled) {
                    if(checkState == null) {
                        checkState = it.CheckState;
                        continue;
                    }
                    if(it.CheckState != checkState.Value)
                        return CheckState.Indeterminate;
                }
            }
            return checkState ?? CheckState.Unchecked;
        }
    }

    /// <summary>
    /// Value of the "blanks" item. Its Tag carries the view model that SetBlanks reads back.
    /// </summary>
    sealed class BlanksElement {
        internal static CheckedListBoxItem FindItem(CheckedListBoxControl control) {
            return control.Items.FirstOrDefault(item => item.Value is BlanksElement);
        }
        internal static CheckedListBoxItem CreateItem(ICollectionValueViewModel viewModel) {
            return CreateItem(viewModel.BlanksName, viewModel.Blanks.HasValue, viewModel);
        }
        static CheckedListBoxItem CreateItem(string caption, bool isChecked, object tag) {
            return new CheckedListBoxItem(new BlanksElement(caption), isChecked) { Tag = tag };
        }

        private readonly string caption = string.Empty;
        BlanksElement(string caption) {
            this.caption = caption;
        }
        public sealed override string ToString() {
            if(caption == null || caption == string.Empty)
                return FilteringLocalizer.GetString(FilteringLocalizerStringId.BlanksText);
            return caption;
        }

        /// <summary>
        /// Relies on the Tag assigned in CreateItem holding the view model.
        /// </summary>
        internal static void SetBlanks(CheckedListBoxItem blanksItem) {
            SetBlanks(blanksItem, blanksItem.Tag as ICollectionValueViewModel);
        }
        internal static void SetBlanks(CheckedListBoxItem blanksItem, ICollectionValueViewModel viewModel) {
            // In inverted mode the check meaning flips: blanks included is shown unchecked. A null
            // Blanks counts as not true in both branches.
            if(viewModel.IsInverted)
                blanksItem.CheckStateInternal = viewModel.Blanks == true ? CheckState.Unchecked : CheckState.Checked;
            else
                blanksItem.CheckStateInternal = viewModel.Blanks == true ? CheckState.Checked : CheckState.Unchecked;
        }
        /// <summary>
        /// Null means there is no blanks item at all, which is distinct from an unchecked one.
        /// </summary>
        internal static bool? GetBlanks(CheckedListBoxItem blanksItem) {
            if(blanksItem == null) return null;
            return blanksItem.CheckState == CheckState.Checked;
        }
    }
#endif
}
#if DEVEXPRESS_INTERNALS
namespace DevExpress.XtraEditors.Controls {
    using DevExpress.XtraEditors.Internal;
    using DevExpress.XtraEditors.Controls.Internal;
    public class GetCheckedComboBoxItemEnabledEventArgs : GetItemEnabledEventArgs {
        readonly DevExpress.XtraEditors.CheckedListBoxControl listBox;
        int listSourceRowIndex;
        public GetCheckedComboBoxItemEnabledEventArgs(int index, bool enabled, DevExpress.XtraEditors.CheckedListBoxControl listBox) : base(index, enabled) {
            this.listBox = listBox;
        }
        public DevExpress.XtraEditors.CheckedListBoxControl ListBox { get { return listBox; } }
        public int ListSourceRowIndex { get { return listSourceRowIndex; } }
        internal void SetListSourceRowIndex(int index) { this.listSourceRowIndex = index; }
    }
    /// <summary>
    /// List of combo box items with optional sorting. The indexes dictionary caches item positions
    /// for IndexOf and must be cleared whenever positions shift.
    /// </summary>
    [ListBindable(false)]
    public class ComboBoxItemCollection : System.Collections.CollectionBase {
        int lockUpdate;
        bool sorted;
        protected Dictionary<object, int> indexes;
        DevExpress.XtraEditors.Repository.RepositoryItemComboBox properties;
        DevExpress.Utils.FormatInfo formatInfo;
        public event System.ComponentModel.CollectionChangeEventHandler CollectionChanged;

        public ComboBoxItemCollection(DevExpress.XtraEditors.Repository.RepositoryItemComboBox properties) : this(properties, null) { }
        readonly System.ComponentModel.CollectionChangeEventArgs RefreshArgs = new System.ComponentModel.CollectionChangeEventArgs(System.ComponentModel.CollectionChangeAction.Refresh, null);
        readonly System.ComponentModel.CollectionChangeEventArgs AddArgs = new System.ComponentModel.CollectionChangeEventArgs(System.ComponentModel.CollectionChangeAction.Add, null);
        readonly System.ComponentModel.CollectionChangeEventArgs RemoveArgs = new System.ComponentModel.CollectionChangeEventArgs(System.ComponentModel.CollectionChangeAction.Remove, null);
        /// <summary>
        /// Same action as RefreshArgs. It is used for whole-collection notifications after
        /// EndUpdate and Clear.
        /// </summary>
        readonly System.ComponentModel.CollectionChangeEventArgs UpdateArgs = new System.ComponentModel.CollectionChangeEventArgs(System.ComponentModel.CollectionChangeAction.Refresh, null);
        public ComboBoxItemCollection(DevExpress.XtraEditors.Repository.RepositoryItemComboBox properties, DevExpress.Utils.FormatInfo info) {
            this.sorted = false;
            this.properties = properties;
            this.indexes = new Dictionary<object, int>();
            this.lockUpdate = 0;
            UpdateFormatInfo(info);
        }
        internal void UpdateFormatInfo(DevExpress.Utils.FormatInfo info) {
            formatInfo = info;
        }

        protected internal virtual bool Sorted {
            get { return sorted; }
            set {
                if(Sorted == value) return;
                sorted = value;
                DoSort();
            }
        }
        /// <summary>
        /// Skipped while updates are locked, and EndUpdate sorts once at the end instead. The cache
        /// is cleared even when unsorted, because sorting reorders items. A comparer exception
        /// leaves the current order as it is.
        /// </summary>
        protected virtual void DoSort() {
            if(IsLockUpdate) return;
            indexes.Clear();
            if(!Sorted) return;
            try {
                InnerList.Sort(CreateComparer());
            } catch {
            }
        }
        protected virtual IComparer CreateComparer() {
            return DevExpress.Data.ValueComparer.Default;
        }
        protected virtual DevExpress.XtraEditors.Repository.RepositoryItemComboBox Properties { get { return properties; } }
        /// <summary>
        /// Locks updates so the copy sorts and notifies only once. Items pass through CloneItem,
        /// which returns the same instance unless overridden.
        /// </summary>
        public virtual void Assign(ComboBoxItemCollection collection) {
            if(collection == null) return;
            BeginUpdate();
            try {
                Clear();
                for(int i = 0; i < collection.Count; i++) {
                    Add(CloneItem(collection[i]));
                }
                Sorted = collection.Sorted;
            }
            finally {
                EndUpdate();
            }
        }

        /// <summary>
        /// Null and DBNull both show as an empty string.
        /// </summary>
        public virtual string GetItemDescription(object item) {
            if(item == null || item == (object)System.DBNull.Value) return string.Empty;
            if(this.formatInfo == null) return string.Format("{0}", item);
            return formatInfo.GetDisplayText(item);
        }

        [Description("Gets or sets an item at the specified position.")]
        public object this[int index] {
            get { return List[index]; }
            set {
                object val = ExtractItem(value);
                if(!CanAddItem(val)) return;
                List[index] = val;
            }
        }
        protected virtual object CloneItem(object item) { return item; }
        /// <summary>
        /// ComboBoxItem wrappers are unwrapped, so the list stores only their values.
        /// </summary>
        protected virtual object ExtractItem(object item) {
            if(item is ComboBoxItem)
                return (item as ComboBoxItem).Value;
            return item;
        }
        public virtual void BeginUpdate() {
            lockUpdate++;
        }
        /// <summary>
        /// Sorting and one Refresh notification happen only when the outermost EndUpdate brings the
        /// counter to zero.
        /// </summary>
        public virtual void EndUpdate() {
            if(--lockUpdate == 0) {
                DoSort();
                RaiseCollectionChanged(UpdateArgs);
            }
        }
        /// <summary>
        /// Leaves the lock without sorting or notifying, so callers must raise any refresh
        /// themselves.
        /// </summary>
        internal void CancelUpdate() {
            lockUpdate--;
        }

        public virtual int Add(object item) {
            item = ExtractItem(item);
            if(!CanAddItem(item)) return -1;
            int res = List.Add(item);
            // After an immediate sort the item may have moved, so the returned index is looked up
            // again. Inside BeginUpdate the pre-sort index is returned.
            if(Sorted && !IsLockUpdate) {
                DoSort();
                res = IndexOf(item);
            }
            return res;
        }
        public virtual void AddRange(System.Collections.ICollection collection) {
            BeginUpdate();
            try {
                EnsureCapacity(collection.Count);
                foreach(object item in collection) {
                    Add(item);
                }
            }
            finally {
                EndUpdate();
            }
        }
        public virtual void AddRange(object[] items) {
            BeginUpdate();
            try {
                EnsureCapacity(items.Length);
                foreach(object item in items) {
                    Add(item);
                }
            }
            finally {
                EndUpdate();
            }
        }

        /// <summary>
        /// Grows the list once for a batch. Example: 10 items plus 5 new gives a capacity of 16.
        /// </summary>
        void EnsureCapacity(int delta) {
            int newCapacity = InnerList.Count + delta;
            if(InnerList.Capacity < newCapacity)
                InnerList.Capacity = newCapacity + 1;
        }
        public virtual void Remove(object item) {
            if(Contains(item))
                List.Remove(item);
        }
        public virtual void Insert(int index, object item) {
            item = ExtractItem(item);
            if(!CanAddItem(item)) return;
            List.Insert(index, item);
        }
        /// <summary>
        /// Null is never searched. With duplicates, the cache holds the first match found by
        /// InnerList.IndexOf.
        /// </summary>
        public virtual int IndexOf(object item) {
            if(item == null) return -1;
            int index;
            if(!indexes.TryGetValue(item, out index)) {
                index = InnerList.IndexOf(item);
                if(index > -1)
                    indexes[item] = index;
            }
            return index;
        }
        public virtual bool Contains(object item) {
            return IndexOf(item) != -1;
        }

        protected virtual bool CanAddItem(object item) { return true; }
        /// <summary>
        /// With sorting, a replacement can move items, so the whole cache is rebuilt. Otherwise
        /// only the replaced entry is updated.
        /// </summary>
        protected override void OnSetComplete(int index, object oldValue, object newValue) {
            if(Sorted) DoSort();
            else {
                if(oldValue != null) indexes.Remove(oldValue);
                if(newValue != null) indexes[newValue] = index;
            }
            OnRefresh(newValue);
        }
        protected void OnRefresh(object value) {
            if(!IsLockUpdate)
                RaiseCollectionChanged(RefreshArgs.WithElement(value));
        }
        protected override void OnInsertComplete(int index, object item) {
            if(Sorted) DoSort();
            else {
                // Appending keeps earlier positions valid. Inserting in the middle shifts later
                // items, so the cache is dropped.
                if(index == Count - 1) {
                    if(item != null) indexes[item] = Count - 1;
                } else
                    indexes.Clear();
            }
            if(!IsLockUpdate)
                RaiseCollectionChanged(AddArgs.WithElement(item));
        }
        protected override void OnRemoveComplete(int index, object item) {
            if(Sorted) DoSort();
            else {
                // Count is already reduced here, so index == Count means the last item was removed
                // and no other position moved.
                if(index == Count) {
                    if(item != null) indexes.Remove(item);
                } else
                    indexes.Clear();
            }
            if(!IsLockUpdate)
                RaiseCollectionChanged(RemoveArgs.WithElement(item));
        }
        protected override void OnClearComplete() {
            indexes.Clear();
            if(!IsLockUpdate)
                RaiseCollectionChanged(UpdateArgs);
        }
        protected bool IsLockUpdate { get { return lockUpdate != 0; } }
        /// <summary>
        /// The shared args instances are reused, with WithElement attaching the affected item.
        /// </summary>
        protected virtual void RaiseCollectionChanged(System.ComponentModel.CollectionChangeEventArgs e) {
            if(CollectionChanged != null) CollectionChanged(this, e);
        }
    }
}
#endif
