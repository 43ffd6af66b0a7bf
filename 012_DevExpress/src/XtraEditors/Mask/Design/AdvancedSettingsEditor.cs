/*
 * A WinForms user control that lists the view model's AdvancedMaskProperties as one
 * label-and-editor row per property descriptor in a two-column TablePanel. Setting ViewModel hands
 * the model to MVVMContext and binds that collection as the items source of this control. The
 * items-control interface methods rebuild the panel: the layout pair clears and finishes it, and
 * each descriptor gets a PropertyContainer that is created, bound and placed, then later removed
 * and disposed. Each container picks an editor from the property type, loads its value from the
 * view model's MaskSettings and writes edits back through the descriptor. Nested lookup editors
 * list selectable types and cultures, and the culture list is cached in one static list shared by
 * all instances.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq.Expressions;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.Data.Mask;
using DevExpress.Utils;
using DevExpress.Utils.Layout;
using DevExpress.Utils.MVVM;
using DevExpress.Utils.ViewInfo;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Mask.Design;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Mask.Design {
    [ToolboxItem(false)]
    public class AdvancedSettingsEditor : DevExpress.XtraEditors.Mask.Design.MaskSettingsForm.PropertyEditorBase, IItemsControlLayout<AdvancedSettingsEditor.PropertyContainer>, IItemsControl<AdvancedSettingsEditor.PropertyContainer>, ISupportItemsSource<AdvancedSettingsEditor.PropertyContainer> {
        private IContainer components;
        private TablePanel pnlProperties;
        private MVVMContext mvvmContext;
        public AdvancedSettingsEditor() {
            // Containers is assigned before InitializeComponent, so the list exists as soon as the
            // control does; the items-source Selector below returns this same list.
            this.Containers = new List<PropertyContainer>();
            InitializeComponent();
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AdvancedSettingsEditorViewBase ViewModel {
            // Returns null until MVVMContext has created a view model, so code that reads
            // ViewModel, such as PrepareContainerForItem, needs the setter to have run first.
            get { return mvvmContext.IsViewModelCreated ? mvvmContext.GetViewModel<AdvancedSettingsEditorViewBase>() : null; }
            set {
                // At design time the setter does nothing, so neither a view model nor the items
                // binding is set up in the designer.
                if(mvvmContext.IsDesignMode)
                    return;
                // The view model must be registered before InitializeBindings, which reads it back
                // through mvvmContext.OfType.
                InitializeViewModel(value);
                InitializeBindings();
            }
        }
        public List<PropertyContainer> Containers { get; private set; }
        Expression<Func<IEnumerable<PropertyContainer>>> ISupportItemsSource<PropertyContainer>.Selector { get { return () => Containers; } }
        void InitializeViewModel(AdvancedSettingsEditorViewBase value) {
            mvvmContext.SetViewModel(typeof(AdvancedSettingsEditorViewBase), value);
        }
        void InitializeBindings() {
            var fluent = mvvmContext.OfType<AdvancedSettingsEditorViewBase>();
            // The AdvancedMaskProperties collection is bound as PropertyDescriptor items, and each
            // descriptor is turned into a PropertyContainer by CreateContainerForItem.
            fluent.SetItemsSourceBinding<AdvancedSettingsEditor, PropertyContainer, PropertyDescriptor>(this, x => x.AdvancedMaskProperties, null);
        }
        void IItemsControlLayout<PropertyContainer>.SuspendLayout() {
            // Clearing controls and rows while layout is suspended starts a rebuild from an empty
            // panel; the removed controls are not disposed here.
            pnlProperties.SuspendLayout();
            pnlProperties.Controls.Clear();
            pnlProperties.Rows.Clear();
        }
        void IItemsControlLayout<PropertyContainer>.ResumeLayout() {
            // A trailing Relative row of weight 1 takes the leftover height, so the AutoSize
            // property rows stay packed at the top.
            pnlProperties.Rows.Add(TablePanelEntityStyle.Relative, 1f, true);
            pnlProperties.ResumeLayout();
        }
        PropertyContainer IItemsControl<PropertyContainer>.CreateContainerForItem(object item) {
            var fluent = mvvmContext.OfType<AdvancedSettingsEditorViewBase>();
            // The mask manager type is passed so that a Type-valued property offers the narrower
            // numeric type list when the manager is numeric.
            return new PropertyContainer((PropertyDescriptor)item, fluent.ViewModel.MaskManagerType);
        }
        bool IItemsControl<PropertyContainer>.IsContainerForItem(PropertyContainer container, object item) {
            // Returning false means no container is treated as already holding an item.
            return false;
        }
        void IItemsControl<PropertyContainer>.PrepareContainerForItem(PropertyContainer container, object item) {
            // Binding before the controls are added makes the editor show the current MaskSettings
            // value; ViewModel must be non-null here.
            container.BindEditor(ViewModel.MaskSettings);
            pnlProperties.SuspendLayout();
            pnlProperties.Rows.Add(container.Row);
            pnlProperties.Controls.Add(container.Label);
            pnlProperties.Controls.Add(container.Editor);
            // Rows.Add appends, so the index found is that of the row just added, e.g. 3 when
            // three rows already exist.
            var rowIndex = pnlProperties.Rows.IndexOf(container.Row);
            // A CheckEdit shows its own caption and its label is hidden, so the editor goes in
            // column 0 spanning both columns and the label in column 1. Any other editor goes in
            // column 1 next to its label in column 0.
            var singleColumn = !(container.Editor is CheckEdit);
            pnlProperties.SetCell(container.Label, rowIndex, singleColumn ? 0 : 1);
            pnlProperties.SetCell(container.Editor, rowIndex, singleColumn ? 1 : 0);
            pnlProperties.SetColumnSpan(container.Editor, singleColumn ? 1 : 2);
            pnlProperties.ResumeLayout();
        }
        void IItemsControl<PropertyContainer>.ClearContainerForItem(PropertyContainer container, object item) {
            // The controls and the row leave the panel before the container is unbound and
            // disposed. Dispose also calls UnbindEditor, which only detaches the handler and
            // clears the value again.
            pnlProperties.SuspendLayout();
            pnlProperties.Controls.Remove(container.Label);
            pnlProperties.Controls.Remove(container.Editor);
            pnlProperties.Rows.Remove(container.Row);
            pnlProperties.ResumeLayout();
            container.UnbindEditor();
            container.Dispose();
        }
        protected override void Dispose(bool disposing) {
            // components owns the MVVMContext created in InitializeComponent, so disposing it also
            // disposes the context.
            if(disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }
        /// <summary>
        /// Sets up two columns, AutoSize for labels and Relative for editors, with 30 pixels of top
        /// padding above the panel, and sets AdvancedSettingsEditorViewModel as the view model
        /// type.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.pnlProperties = new TablePanel();
            this.mvvmContext = new MVVMContext(this.components);
            ((ISupportInitialize)(this.pnlProperties)).BeginInit();
            ((ISupportInitialize)(this.mvvmContext)).BeginInit();
            this.SuspendLayout();
            this.pnlProperties.Columns.AddRange(new TablePanelColumn[] {
                new TablePanelColumn(TablePanelEntityStyle.AutoSize, 1F),
                new TablePanelColumn(TablePanelEntityStyle.Relative, 1F)});
            this.pnlProperties.Dock = DockStyle.Fill;
            this.pnlProperties.Location = new System.Drawing.Point(10, 30);
            this.pnlProperties.Margin = new Padding(0);
            this.pnlProperties.Name = "pnlProperties";
            this.pnlProperties.Size = new System.Drawing.Size(230, 370);
            this.pnlProperties.TabIndex = 0;
            this.mvvmContext.ContainerControl = this;
            this.mvvmContext.ViewModelType = typeof(AdvancedSettingsEditorViewModel);
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.pnlProperties);
            this.Margin = new Padding(0);
            this.Name = "AdvancedSettingsEditor";
            this.Padding = new Padding(10, 30, 10, 0);
            this.Size = new System.Drawing.Size(250, 400);
            ((ISupportInitialize)(this.pnlProperties)).EndInit();
            ((ISupportInitialize)(this.mvvmContext)).EndInit();
            this.ResumeLayout(false);
        }
        /// <summary>
        /// A drop-down whose value is a System.Type, where a null value shows as "(Default)".
        /// </summary>
        private sealed class TypesLookUpEdit : LookUpEdit {
            const string DefaultName = "(Default)";
            public TypesLookUpEdit(Type[] types) {
                this.Properties.BeginInit();
                // The clear button sits at index 0 and the drop-down button at index 1, which is
                // made the action button; AllowDefaultClearButtonAction below returns true for the
                // clear button.
                this.Properties.ActionButtonIndex = 1;
                this.Properties.Buttons.AddRange(new[] { new ClearButton(), new EditorButton(ButtonPredefines.Down) });
                this.Properties.Columns.AddRange(new[] {
                    new LookUpColumnInfo("Name", "Name") { Visible = false },
                    new LookUpColumnInfo("DisplayName", "DisplayName"),
                });
                // The data source starts with a null-type entry followed by the given types, and
                // ValueMember makes the selected Type the edit value.
                this.Properties.DataSource = TypeInfo.EnsureTypeInfos(types);
                this.Properties.ValueMember = "Type";
                this.Properties.DisplayMember = "DisplayName";
                this.Properties.NullText = DefaultName;
                // Text typing is disabled, so a type can only be picked from the list.
                this.Properties.TextEditStyle = TextEditStyles.DisableTextEditor;
                this.Properties.ShowHeader = false;
                this.Properties.PopupWidthMode = PopupWidthMode.ContentWidth;
                this.Properties.EndInit();
                this.Properties.CustomDrawCell += Properties_CustomDrawCell;
            }
            void Properties_CustomDrawCell(object sender, LookUpCustomDrawCellArgs e) {
                // Any row that is not a TypeInfo draws as an empty string, and Handled stops the
                // default cell drawing.
                e.DrawHtmlText(TypeInfo.GetHtmlText(e.Row));
                e.Handled = true;
            }
            protected override bool AllowDefaultClearButtonAction { get { return true; } }
            private sealed class TypeInfo {
                readonly string htmlText;
                public TypeInfo(Type type) {
                    this.Type = type;
                    this.DisplayName = GetText(type);
                    this.htmlText = GetHtmlText(type);
                }
                public Type Type { get; private set; }
                public string DisplayName { get; private set; }
                public static string GetHtmlText(object culture) {
                    return culture is TypeInfo ? ((TypeInfo)culture).htmlText : string.Empty;
                }
                static string GetText(Type type) {
                    if(type == null)
                        return DefaultName;
                    return type.Name;
                }
                static string GetHtmlText(Type type) {
                    if(type == null)
                        return DefaultName;
                    // For typeof(int) this gives "Int32
                    // <color=@disabledtext>System.Int32</color>", while DisplayName is just
                    // "Int32".
                    return type.Name + @" <color=@disabledtext>" + type.FullName + "</color>";
                }
                /// <summary>
                /// Builds a new list on each call, with capacity types.Length + 1 for the leading
                /// null entry followed by one entry per type in the given order.
                /// </summary>
                internal static List<TypeInfo> EnsureTypeInfos(Type[] types) {
                    var infos = new List<TypeInfo>();
                    if(infos.Count == 0) {
                        infos.Capacity = types.Length + 1;
                        infos.Add(new TypeInfo(null));
                        foreach(Type type in types) {
                            infos.Add(new TypeInfo(type));
                        }
                    }
                    return infos;
                }
            }
        }
        /// <summary>
        /// A searchable drop-down whose value is a culture name string: null for default,
        /// "invariant" for the invariant culture, otherwise CultureInfo.Name.
        /// </summary>
        private sealed class CulturesLookUpEdit : LookUpEdit {
            const string DefaultName = "(Default)";
            const string InvariantName = "(Invariant)";
            public CulturesLookUpEdit() {
                this.Properties.BeginInit();
                this.Properties.ActionButtonIndex = 1;
                this.Properties.Buttons.AddRange(new[] { new ClearButton(), new EditorButton(ButtonPredefines.Down) });
                this.Properties.Columns.AddRange(new[] {
                    new LookUpColumnInfo("Name", "Name") { Visible = false },
                    new LookUpColumnInfo("DisplayName", "DisplayName"),
                });
                // Every instance shares the one static list from EnsureAllCultures.
                this.Properties.DataSource = Culture.EnsureAllCultures();
                this.Properties.ValueMember = "Name";
                this.Properties.DisplayMember = "DisplayName";
                this.Properties.NullText = DefaultName;
                // Unlike the type editor, text entry stays enabled so typing can search the
                // culture list.
                this.Properties.SearchMode = SearchMode.AutoSearch;
                this.Properties.ShowHeader = false;
                this.Properties.PopupWidthMode = PopupWidthMode.ContentWidth;
                this.Properties.EndInit();
                this.Properties.CustomDrawCell += Properties_CustomDrawCell;
            }
            void Properties_CustomDrawCell(object sender, LookUpCustomDrawCellArgs e) {
                e.DrawHtmlText(Culture.GetHtmlText(e.Row));
                e.Handled = true;
            }
            protected override bool AllowDefaultClearButtonAction { get { return true; } }
            private sealed class Culture {
                /// <summary>
                /// Filled once and then shared by every CulturesLookUpEdit, with access guarded by
                /// locking on the list itself.
                /// </summary>
                static readonly List<Culture> cultures = new List<Culture>();
                readonly string htmlText;
                public Culture(CultureInfo cultureInfo) {
                    this.Name = GetName(cultureInfo);
                    this.DisplayName = GetText(cultureInfo);
                    this.htmlText = GetHtmlText(cultureInfo);
                }
                public string Name { get; private set; }
                public string DisplayName { get; private set; }
                public static string GetHtmlText(object culture) {
                    return culture is Culture ? ((Culture)culture).htmlText : string.Empty;
                }
                /// <summary>
                /// A null culture yields a null name, which matches the "(Default)" NullText entry;
                /// "en-US" yields "en-US".
                /// </summary>
                static string GetName(CultureInfo cultureInfo) {
                    if(cultureInfo == null)
                        return null;
                    if(cultureInfo == CultureInfo.InvariantCulture)
                        return "invariant";
                    return cultureInfo.Name;
                }
                /// <summary>
                /// The invariant check must come before the empty-name check, because the invariant
                /// culture has an empty Name and would otherwise fall to its DisplayName. For en-US
                /// the text is "en-US " followed by its display name.
                /// </summary>
                static string GetText(CultureInfo culture) {
                    if(culture == null)
                        return DefaultName;
                    if(culture == CultureInfo.InvariantCulture)
                        return InvariantName;
                    if(string.IsNullOrEmpty(culture.Name))
                        return culture.DisplayName;
                    return culture.Name + " " + culture.DisplayName;
                }
                static string GetHtmlText(CultureInfo culture) {
                    if(culture == null)
                        return DefaultName;
                    if(culture == CultureInfo.InvariantCulture)
                        return InvariantName;
                    if(string.IsNullOrEmpty(culture.Name))
                        return culture.DisplayName;
                    return culture.Name + @" <color=@disabledtext>" + culture.DisplayName + "</color>";
                }
                /// <summary>
                /// Fills the list only when it is empty, using the standard values of
                /// MaskSettings.CultureInfoConverter plus a leading null entry, and returns the
                /// same instance to every caller.
                /// </summary>
                internal static List<Culture> EnsureAllCultures() {
                    lock(cultures) {
                        if(cultures.Count == 0) {
                            ICollection list = MaskSettings.CultureInfoConverter.GetStandardValues();
                            cultures.Capacity = list.Count + 1;
                            cultures.Add(new Culture(null));
                            foreach(CultureInfo cultureInfo in list) {
                                cultures.Add(new Culture(cultureInfo));
                            }
                        }
                        return cultures;
                    }
                }
            }
        }
        public class PropertyContainer : IDisposable {
            /// <summary>
            /// Types offered for a Type-valued property; NumericValueTypes is the same list without
            /// object and is used for numeric mask managers.
            /// </summary>
            static readonly Type[] BasicTypes = new[] {
                typeof(string), typeof(int), typeof(long), typeof(float), typeof(double), typeof(decimal), typeof(byte), typeof(sbyte), typeof(ushort), typeof(short), typeof(ulong), typeof(object),
            };
            static readonly Type[] NumericValueTypes = new[] {
                typeof(string), typeof(int), typeof(long), typeof(float), typeof(double), typeof(decimal), typeof(byte), typeof(sbyte), typeof(ushort), typeof(short), typeof(ulong),
            };
            internal readonly PropertyDescriptor descriptor;
            readonly LabelControl label;
            readonly BaseEdit editor;
            /// <summary>
            /// Null while unbound, and OnEditValueChanged ignores edits during that time.
            /// </summary>
            MaskSettings maskSettings;
            public LabelControl Label { get { return label; } }
            public BaseEdit Editor { get { return editor; } }
            public readonly TablePanelRow Row = new TablePanelRow(TablePanelEntityStyle.AutoSize, 1f);
            public PropertyContainer(PropertyDescriptor descriptor, Type maskManagerType) {
                this.descriptor = descriptor;
                this.label = new LabelControl();
                this.label.Margin = new Padding(0, 0, 10, 10);
                this.label.Dock = DockStyle.Fill;
                this.label.Text = descriptor.DisplayName + ":";
                this.label.AutoSizeMode = LabelAutoSizeMode.Horizontal;
                this.label.Appearance.TextOptions.VAlignment = VertAlignment.Center;
                this.label.Tag = descriptor;
                Type propertyTupe = descriptor.PropertyType;
                // Nullable types are unwrapped for editor choice, and isNullable sets null or
                // third-state input; e.g. bool? gives a CheckEdit with AllowGrayed true.
                var isNullable = Nullable.GetUnderlyingType(propertyTupe) != null;
                propertyTupe = Nullable.GetUnderlyingType(propertyTupe) ?? propertyTupe;
                // These are separate ifs, not else-ifs, so a later match replaces an earlier
                // editor; a string property named "culture" always ends as a CulturesLookUpEdit.
                if(propertyTupe == typeof(bool)) {
                    var checkEdit = new CheckEdit();
                    checkEdit.Properties.Appearance.TextOptions.WordWrap = WordWrap.NoWrap;
                    checkEdit.Properties.AllowGrayed = isNullable;
                    checkEdit.Text = descriptor.DisplayName;
                    this.editor = checkEdit;
                    this.label.Visible = false;
                }
                Type valueType;
                // IsNumeric returns the value type through valueType, and that value type drives
                // the default numeric edit mask.
                if(DefaultEditorsRepository.IsNumeric(propertyTupe, out valueType)) {
                    var textEditor = new TextEdit();
                    DefaultEditorsRepository.InitializeDefaultEditMaskForNumericType(textEditor.Properties, valueType);
                    textEditor.Properties.AllowNullInput = isNullable ? DefaultBoolean.True : DefaultBoolean.False;
                    this.editor = textEditor;
                }
                if(DefaultEditorsRepository.IsDateTime(propertyTupe)) {
                    var dateEdit = new DateEdit();
                    dateEdit.Properties.AllowNullInput = isNullable ? DefaultBoolean.True : DefaultBoolean.False;
                    this.editor = dateEdit;
                }
                if(DefaultEditorsRepository.IsDateOnly(propertyTupe)) {
                    var dateEdit = new TextEdit();
                    DefaultEditorsRepository.InitializeDefaultEditMaskForDateOnlyType(dateEdit.Properties);
                    dateEdit.Properties.AllowNullInput = isNullable ? DefaultBoolean.True : DefaultBoolean.False;
                    this.editor = dateEdit;
                }
                if(DefaultEditorsRepository.IsTimeOnly(propertyTupe)) {
                    var timeEdit = new TextEdit();
                    DefaultEditorsRepository.InitializeDefaultEditMaskForTimeOnlyType(timeEdit.Properties);
                    timeEdit.Properties.AllowNullInput = isNullable ? DefaultBoolean.True : DefaultBoolean.False;
                    this.editor = timeEdit;
                }
                if(propertyTupe == typeof(char)) {
                    var textEdit = new TextEdit();
                    DefaultEditorsRepository.InitializeDefaultEditMaskForCharacterType(textEdit.Properties);
                    textEdit.Properties.AllowNullInput = isNullable ? DefaultBoolean.True : DefaultBoolean.False;
                    this.editor = textEdit;
                }
                if(propertyTupe.IsEnum) {
                    var enumEditor = new ImageComboBoxEdit();
                    if(isNullable) {
                        // A nullable enum gets a leading "(Default)" item with a null value and
                        // image index -1 before the enum members.
                        enumEditor.Properties.Items.Add("(Default)", null, -1);
                    }
                    enumEditor.Properties.AddEnum(propertyTupe);
                    enumEditor.Properties.AllowNullInput = isNullable ? DefaultBoolean.True : DefaultBoolean.False;
                    this.editor = enumEditor;
                }
                if(propertyTupe == typeof(Type)) {
                    Type[] types = BasicTypes;
                    // Numeric mask managers get the numeric list, which drops typeof(object).
                    if(typeof(NumericMaskManager).IsAssignableFrom(maskManagerType)) {
                        types = NumericValueTypes;
                    }
                    this.editor = new TypesLookUpEdit(types);
                }
                // The culture picker is chosen by the descriptor's exact name "culture", not by
                // type alone.
                if(propertyTupe == typeof(string) && descriptor.Name == "culture") {
                    this.editor = new CulturesLookUpEdit();
                }
                // Any property type that matched none of the checks above gets a plain TextEdit.
                this.editor = this.editor ?? new TextEdit();
                this.editor.Margin = new Padding(0, 0, 0, 10);
                this.editor.Dock = DockStyle.Fill;
                this.editor.Tag = descriptor;
            }
            /// <summary>
            /// Unbinding first detaches the handler and clears the value before the editor and
            /// label are disposed.
            /// </summary>
            public void Dispose() {
                UnbindEditor();
                this.editor.Dispose();
                this.label.Dispose();
                GC.SuppressFinalize(this);
            }
            public void BindEditor(MaskSettings maskSettings) {
                // The handler is detached while the current value is loaded, so loading does not
                // write back into MaskSettings, and removing it first also avoids a double
                // subscription on a repeated BindEditor.
                this.editor.EditValueChanged -= OnEditValueChanged;
                this.maskSettings = maskSettings;
                this.editor.EditValue = this.descriptor.GetValue(maskSettings);
                this.editor.EditValueChanged += OnEditValueChanged;
            }
            public void UnbindEditor() {
                this.editor.EditValueChanged -= OnEditValueChanged;
                // The value is cleared only after the handler is removed, so clearing never writes
                // null into the settings.
                this.editor.EditValue = null;
                this.maskSettings = null;
            }
            /// <summary>
            /// Writes an edit back: for a nullable property a null editor value sets null;
            /// otherwise a value of the wrong type is converted. E.g. a decimal 5 for an int?
            /// property goes through ChangeType with int, since ChangeType cannot target Nullable.
            /// </summary>
            void OnEditValueChanged(object sender, EventArgs e) {
                if(maskSettings == null)
                    return;
                var value = editor.EditValue;
                Type propertyType = this.descriptor.PropertyType;
                Type underlyingType = Nullable.GetUnderlyingType(propertyType);
                if(underlyingType != null && editor.IsNullValue(value)) {
                    this.descriptor.SetValue(this.maskSettings, null);
                    return;
                }
                try {
                    // A null value on a non-nullable property is typed as object, so ChangeType
                    // runs; for a value type it throws and nothing is set, and for string it
                    // yields null.
                    Type valueType = editor.IsNullValue(value) ? typeof(object) : value.GetType();
                    if(!propertyType.IsAssignableFrom(valueType)) {
                        value = System.Convert.ChangeType(value, underlyingType ?? propertyType);
                    }
                    // Any failure in conversion or SetValue is swallowed, which leaves the setting
                    // unchanged while the editor keeps the rejected value.
                    this.descriptor.SetValue(this.maskSettings, value);
                } catch { }
            }
        }
    }
}
