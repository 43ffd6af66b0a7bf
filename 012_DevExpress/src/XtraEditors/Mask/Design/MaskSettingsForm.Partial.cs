/*
 * Drives the mask settings dialog and manages the mask designer's catalogs. The constructors
 * create a MaskSettingsViewModel, register the form as the service that edits a single specifier,
 * and bind the three editors, the Advanced Settings check box and the OK and Cancel buttons to the
 * view model. Width values captured when the handle is created and at each resize let the form
 * shrink or grow as editor columns are hidden or shown. The static part loads the built-in catalog
 * from an embedded resource and merges every user .masksettings file into it. On add, update or
 * delete it changes the in-memory catalogs, re-registers the mask manager's specifiers and
 * rewrites the user file.
 */
using DevExpress.Data.Mask;
using DevExpress.Data.Mask.MaskManager.ManagerInfo;
using DevExpress.Data.Utils;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.About;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.MVVM;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Serialization;

namespace DevExpress.XtraEditors.Mask.Design {
    public partial class MaskSettingsForm : IEditFormService<StandardMaskSpecifier> {
        #region FormStyle
        protected override Padding FramePadding { get { return Padding.Empty; } }
        protected override Padding BottomPanelPadding { get { return new Padding(20, 5, 20, 20); } }
        protected override FormShowMode ShowMode { get { return FormShowMode.AfterInitialization; } }

        /// <summary>
        /// Always false; the setter ignores assignments.
        /// </summary>
        [Browsable(false)]
        public override bool ShowAssemblyVersion {
            get { return false; }
            set { }
        }
        #endregion

        #region ctor
        /// <summary>
        /// Used by the designer and by the other constructors. The base class's close handler is
        /// detached because the OK button is bound to the AcceptChanges command instead.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public MaskSettingsForm() {
            InitializeComponent();
            this.closeButton.Click -= new EventHandler(this.OnCloseButtonClick);
        }

        public MaskSettingsForm(MaskSettings maskSettings, object initialValue) : this() {
            // In design mode no view model or bindings are set up, so only the laid-out controls
            // remain.
            if(mvvmContext.IsDesignMode) return;

            InitializeViewModel(maskSettings, new MaskSettingsViewModelOptions(initialValue));
            InitializeBindings();
        }

        public MaskSettingsForm(MaskSettings maskSettings, MaskSettingsViewModelOptions options) : this() {
            if(mvvmContext.IsDesignMode) return;

            InitializeViewModel(maskSettings, options);
            InitializeBindings();
        }
        #endregion

        #region ViewModel and Bindings
        /// <summary>
        /// The form adds itself to the view model's service container, so editing a specifier calls
        /// back into IEditFormService.Edit below.
        /// </summary>
        void InitializeViewModel(MaskSettings maskSettings, MaskSettingsViewModelOptions options) {
            var viewModel = MaskSettingsViewModel.Create(maskSettings, options);
            viewModel.GetService<IServiceContainer>().AddService(typeof(IEditFormService<StandardMaskSpecifier>), this);
            mvvmContext.SetViewModel(typeof(MaskSettingsViewModel), viewModel);
        }

        void InitializeBindings() {
            var fluentAPI = mvvmContext.OfType<MaskSettingsViewModel>();
            fluentAPI.SetBinding(this, frm => frm.Text, x => x.Title);

            fluentAPI.SetBinding(maskManagerTypeEditor, e => e.ViewModel, x => x.TypeViewModel);
            fluentAPI.SetBinding(standardMaskSpecifiersEditor, smse => smse.ViewModel, x => x.StandardMaskSpecifiersEditorViewModel);
            fluentAPI.SetBinding(standardMaskSpecifiersEditor, smse => smse.Visible, x => x.StandardMaskSpecifiersVisibility);
            fluentAPI.SetBinding(advancedSettingsEditor, ase => ase.ViewModel, x => x.AdvancedSettingsEditorViewModel);
            fluentAPI.SetBinding(advancedSettingsEditor, ase => ase.Visible, x => x.AdvancedSettingsVisibility);

            fluentAPI.SetBinding(ceShowAdvancedSettings, ce => ce.EditValue, x => x.ShowAdvancedSettings);
            fluentAPI.SetBinding(ceShowAdvancedSettings, ce => ce.Enabled, x => x.CanEditMaskSettings);

            // Cancel and OK run view model commands; the DialogResult values set on both buttons
            // in InitializeComponent close the form.
            fluentAPI.BindCommand(btnCancel, x => x.CancelChanges());
            fluentAPI.BindCommand(closeButton, x => x.AcceptChanges());

            // Runs EnsureEditorsVisibility whenever EditorsVisibility changes.
            fluentAPI.SetTrigger(x => x.EditorsVisibility, EnsureEditorsVisibility);
        }

        /// <summary>
        /// Resizes the form and the table when the specifier and advanced-settings columns are
        /// shown or hidden. MinimumSize is cleared first so the new width is not clamped, then
        /// restored with the same width shift. The new width is the width at handle creation, plus
        /// the user's accumulated resizing, plus the column delta, which is zero when both columns
        /// are visible and minus expandableWidth otherwise. Example: initialWidth 1000, resizeDelta
        /// 40, advanced settings hidden and expandableWidth 250 give a form width of 790.
        /// </summary>
        void EnsureEditorsVisibility(bool visible) {
            int initialMinHeight = this.MinimumSize.Height;
            this.MinimumSize = Size.Empty;
            var fluentAPI = mvvmContext.OfType<MaskSettingsViewModel>();
            var advanceSettingsEditorVisibility = fluentAPI.ViewModel.AdvancedSettingsVisibility;
            var standardMaskSpecifiersVisibility = fluentAPI.ViewModel.StandardMaskSpecifiersVisibility;

            // Layout is suspended so the size changes and column toggles are applied in one pass.
            SuspendLayout();
            rootPanel.SuspendLayout();

            int searchPanelDeltaWidth = standardMaskSpecifiersVisibility
                ? advanceSettingsEditorVisibility ? 0 : -expandableWidth : -expandableWidth;

            this.Width = initialWidth + resizeDelta + searchPanelDeltaWidth;
            rootPanel.Width = initialRootPaneWidth + resizeDelta + searchPanelDeltaWidth;

            rootPanel.Columns[1].Visible = standardMaskSpecifiersVisibility;
            rootPanel.Columns[2].Visible = advanceSettingsEditorVisibility;

            rootPanel.ResumeLayout();
            ResumeLayout();

            this.MinimumSize = new Size(initialMinWidth + searchPanelDeltaWidth, initialMinHeight);
            // Repaints the table so the no-mask-type message drawn by OnRootPanelPaint appears or
            // disappears.
            rootPanel.Invalidate();
        }
        #endregion

        /// <summary>
        /// Captures the baseline sizes that EnsureEditorsVisibility works from; handle creation
        /// comes before OnLoad, which makes the first call.
        /// </summary>
        protected override void OnHandleCreated(EventArgs e) {
            base.OnHandleCreated(e);
            initialWidth = this.Width;
            initialMinWidth = this.MinimumSize.Width;
            initialRootPaneWidth = rootPanel.Width;
            expandableWidth = advancedSettingsEditor.Width;
        }

        /// <summary>
        /// Sizes the check box to fit its text, then applies column visibility once before the form
        /// is shown.
        /// </summary>
        protected override void OnLoad(EventArgs e) {
            ceShowAdvancedSettings.Width = ceShowAdvancedSettings.CalcBestSize().Width;
            EnsureEditorsVisibility(false);
            base.OnLoad(e);
        }

        #region Resizing
        /// <summary>
        /// Works with OnResizeEnd to add up the user's drag resizing in resizeDelta. For example, a
        /// drag from 1000 to 1100 pixels adds 100, which EnsureEditorsVisibility keeps on later
        /// column changes.
        /// </summary>
        protected override void OnResizeBegin(EventArgs e) {
            resizeBeginWidth = Width;
            base.OnResizeBegin(e);
        }

        protected override void OnResizeEnd(EventArgs e) {
            base.OnResizeEnd(e);
            resizeDelta += Width - resizeBeginWidth;
        }
        #endregion

        #region Product Info
        /// <summary>
        /// Product information is looked up for the view model's MaskSettings rather than for the
        /// passed editing object.
        /// </summary>
        protected override ProductInfo QueryProductInfo(object editingObject = null) {
            var mvvmFluentAPI = mvvmContext.OfType<MaskSettingsViewModel>();
            return base.QueryProductInfo(mvvmFluentAPI.ViewModel.MaskSettings);
        }
        #endregion

        #region IEditFormService
        /// <summary>
        /// Shows the custom specifier editor modally over this form, with the same TopMost setting
        /// and look and feel. Returns the editor's result on OK and null on any other outcome; the
        /// editor is disposed either way.
        /// </summary>
        StandardMaskSpecifier IEditFormService<StandardMaskSpecifier>.Edit(StandardMaskSpecifier value) {
            using(var editor = new CustomMaskSpecifiersEditor() { TopMost = TopMost }) {
                editor.LookAndFeel.Assign(LookAndFeel);
                var fluentAPI = mvvmContext.OfType<MaskSettingsViewModel>();
                editor.ViewModel = CustomMaskSpecifiersEditorViewModel.Create(fluentAPI.ViewModel, value);
                if(editor.ShowDialog(this) == DialogResult.OK)
                    return editor.ViewModel.Result;
                return null;
            }
        }
        #endregion

        #region Editors visiblity
        /// <summary>
        /// When no mask type is chosen, the specifier editor is hidden, and its empty area gets a
        /// centered message in the skin's control text color.
        /// </summary>
        void OnRootPanelPaint(object sender, PaintEventArgs e) {
            if(!standardMaskSpecifiersEditor.Visible) {
                using(FrozenAppearance app = new FrozenAppearance(Appearance)) {
                    using(GraphicsCache cache = new GraphicsCache(e, ScaleDPI)) {
                        app.ForeColor = LookAndFeelHelper.GetSystemColor(LookAndFeel.ActiveLookAndFeel, SystemColors.ControlText);
                        app.DrawString(cache, NoMaskTypeSelected, standardMaskSpecifiersEditor.Bounds, NoMaskTypeSelectedFormat);
                    }
                }
            }
        }
        #endregion

        #region MultiColumnListBoxBase
        /// <summary>
        /// List box base that keeps one primary column best-fit and bold; the column is refitted on
        /// every list change and when the control is created.
        /// </summary>
        [ToolboxItem(false)]
        internal abstract class MaskSpecifiersListBoxBase : MultiColumnListBox {
            [DefaultValue(0)]
            public int PrimaryColumnIndex { get; set; }

            protected override void OnListChanged(object sender, ListChangedEventArgs e) {
                EnsurePrimaryColumnBestFit();
                base.OnListChanged(sender, e);
            }

            protected override void OnCreateControl() {
                base.OnCreateControl();
                // While the properties are still loading, the data source is not activated and no
                // selection or fitting is done here.
                if(!Properties.IsLoading) {
                    this.Properties.ActivateDataSourceCore(RepositoryItemLookUpEdit.ActivationMode.Normal, BindingContext);
                    EnsureInitialSelection();
                    EnsurePrimaryColumnBestFit();
                }
            }

            /// <summary>
            /// Runs the selection-changed handling once for items already selected at creation, so
            /// listeners see the initial selection.
            /// </summary>
            void EnsureInitialSelection() {
                if(HasSelectedItems)
                    OnSelectedItemsChanged();
            }

            /// <summary>
            /// Clears cached column info so the best width is measured afresh, then sets the width
            /// to at least 20 scaled pixels. Example at 100% scaling: a measured best width of 100
            /// gives 104, and a best width of 10 gives 20. Nothing happens if the index is out of
            /// range or there is no view info.
            /// </summary>
            void EnsurePrimaryColumnBestFit() {
                LookUpColumnInfo column = this.Properties.Columns.ElementAtOrDefault(PrimaryColumnIndex);

                if(column != null && this.ViewInfo != null) {
                    ViewInfo.ColumnsInfo.Clear();
                    int best = this.ViewInfo.CalcColumnBestWidth(PrimaryColumnIndex);
                    column.Width = Math.Max(ScaleDPI.ScaleHorizontal(20), ScaleDPI.ScaleHorizontal(4) + best);
                }
            }
            protected override MultiColumnListBoxViewInfo CreateViewInfo() {
                return new MaskSpecifiersListBoxBaseViewInfo(this);
            }

            protected class MaskSpecifiersListBoxBaseViewInfo : MultiColumnListBoxViewInfo {
                public MaskSpecifiersListBoxBaseViewInfo(MaskSpecifiersListBoxBase owner) : base(owner) { }

                protected internal override MultiColumnListBoxCellInfo CreateCellInfo(int columnIndex, MultiColumnListBoxRowInfo rowInfo) {
                    return new MaskSpecifiersListBoxCellInfo(columnIndex, rowInfo);
                }

                protected internal virtual int PrimaryColumnIndex {
                    get {
                        return ((MaskSpecifiersListBoxBase)Form).PrimaryColumnIndex;
                    }
                }

                /// <summary>
                /// Extra space reserved beside the text, in unscaled pixels; the primary column
                /// keeps 32 pixels free on its right.
                /// </summary>
                protected internal virtual int PrimaryColumnSpaceLeft { get { return 0; } }
                protected internal virtual int PrimaryColumnSpaceRight { get { return 32; } }

                protected internal virtual int SecondaryColumnSpaceLeft { get { return 0; } }
                protected internal virtual int SecondaryColumnSpaceRight { get { return 0; } }

                sealed class MaskSpecifiersListBoxCellInfo : MultiColumnListBoxCellInfo {
                    public MaskSpecifiersListBoxCellInfo(int columnIndex, MultiColumnListBoxRowInfo rowInfo) : base(columnIndex, rowInfo) { }

                    /// <summary>
                    /// Computes a cell's text rectangle. The skin's highlighted-item left margin
                    /// (or 2 scaled pixels when there is no skin element) is applied on both sides,
                    /// plus the column's extra left and right space, and the height is one scaled
                    /// pixel less. Example at 100% with a margin of 2: a primary cell 200 pixels
                    /// wide starting at x 10 gives text starting at x 12 that is 164 pixels wide.
                    /// </summary>
                    internal override void CalcContent(GraphicsCache cache, MultiColumnListBoxViewInfo viewInfo, Rectangle bounds) {
                        int textPaddingHorizontal;
                        int textPaddingVertical = viewInfo.ScaleInteger(1);
                        var vi = viewInfo as MaskSpecifiersListBoxBaseViewInfo;

                        int additionalSpaceLeft = 0;
                        int additionalSpaceRight = 0;

                        var skinElement = CommonSkins.GetSkin(viewInfo.Form.LookAndFeel)[CommonSkins.SkinHighlightedItem];
                        if(skinElement != null)
                            textPaddingHorizontal = skinElement.ContentMargins.Left;
                        else
                            textPaddingHorizontal = viewInfo.ScaleInteger(2);

                        if(IsPrimaryColumn(viewInfo)) {
                            additionalSpaceLeft = viewInfo.ScaleInteger(vi.PrimaryColumnSpaceLeft);
                            additionalSpaceRight = viewInfo.ScaleInteger(vi.PrimaryColumnSpaceRight);
                        }
                        else {
                            additionalSpaceLeft = viewInfo.ScaleInteger(vi.SecondaryColumnSpaceLeft);
                            additionalSpaceRight = viewInfo.ScaleInteger(vi.SecondaryColumnSpaceRight);
                        }


                        ValueBounds = new Rectangle(
                            bounds.Left + textPaddingHorizontal + additionalSpaceLeft,
                            bounds.Top,
                            bounds.Width - textPaddingHorizontal * 2 - additionalSpaceLeft - additionalSpaceRight,
                            bounds.Height - textPaddingVertical);
                    }

                    internal override void UpdatePaintAppearance(MultiColumnListBoxViewInfo viewInfo) {
                        base.UpdatePaintAppearance(viewInfo);
                        // Text in the primary column is drawn bold.
                        if(IsPrimaryColumn(viewInfo)) {
                            PaintAppearance.FontStyleDelta = FontStyle.Bold;
                        }
                    }

                    bool IsPrimaryColumn(MultiColumnListBoxViewInfo viewInfo) {
                        return ColumnIndex == ((MaskSpecifiersListBoxBaseViewInfo)viewInfo).PrimaryColumnIndex;
                    }
                }
            }
        }
        #endregion

        #region Designer's settings
        /// <summary>
        /// Built-in catalog, loaded lazily on first access; LoadDesignInfo later merges the user
        /// files into this same instance. A failed load leaves it null, so the next access tries
        /// again.
        /// </summary>
        static MaskSettingsForm.DesignInfo predefinedDesignInfos;
        public static DesignInfo PredefinedDesignInfo {
            get {
                if(predefinedDesignInfos == null)
                    predefinedDesignInfos = LoadPredefinedDesignInfo();
                return predefinedDesignInfos;
            }
        }

        static string CommonDocumentsPath {
            get {
                return SafeEnvironment.CommonDocuments;
            }
        }

        /// <summary>
        /// Reads a stored folder path from the property store at userSettingsRegistryPath and falls
        /// back to userSettingsRoot under the shared Common Documents folder. The result must end
        /// with a separator, because EnsureUserDesignInfo appends the file name to it directly.
        /// </summary>
        static string UserSettingsPath {
            get {
                PropertyStore dict = new PropertyStore(userSettingsRegistryPath);
                if(dict != null) {
                    dict.Restore();
                    return dict.RestoreProperty<string>(userSettingsRegistryPathEntry, GetDefaultUserSettingsPath());
                }
                return GetDefaultUserSettingsPath();
            }
        }

        static string GetDefaultUserSettingsPath() {
            return Path.Combine(CommonDocumentsPath, userSettingsRoot);
        }

        /// <summary>
        /// The first name is the embedded resource holding the built-in catalog. User files are
        /// found by the *.masksettings pattern, and new ones are named user.masksettings.
        /// </summary>
        const string
            settingsXml = "DevExpress.XtraEditors.MaskEditor.Designer.Resources.MaskSettingsInfo.xml",
            settingsXmlExt = "*.masksettings",
            settingsXmlDefaultFileName = "user.masksettings",
            userSettingsRegistryPath = "Software\\Fabrikam\\XtraEditors\\Masks\\",
            userSettingsRegistryPathEntry = "UserSettingsRoot",
            userSettingsRoot = @"DevExpress\Masks\";

        /// <summary>
        /// Merges all user files into the cached built-in catalog and returns it; each merged user
        /// catalog is also added to userDesignInfos.
        /// </summary>
        internal static DesignInfo LoadDesignInfo() {
            return MergeUserDesignInfo(PredefinedDesignInfo, UserSettingsPath);
        }

        // Reregistration
        internal static void SaveDesignInfo(DesignInfo designInfo, DesignInfo.MaskManagerInfo.Specifier specifier, Type maskManagerType, StandardMaskSpecifier updatedSpecifier) {
            // A null owner means the specifier came from the built-in catalog, which is never
            // written, so the edit is saved as a new specifier in the user file instead.
            if(designInfo == null) {
                AddToDesignInfo(maskManagerType, updatedSpecifier);
                return;
            }
            // Otherwise the specifier is changed in place in its own user catalog, and that
            // catalog is rewritten.
            UpdateSpecifier(designInfo, specifier, maskManagerType, updatedSpecifier);
            SaveDesignInfo(designInfo);
        }

        /// <summary>
        /// Adds a new specifier to the first user catalog, creating that catalog and its type entry
        /// when needed, then re-registers the type's specifiers and writes the file. The returned
        /// tuple has the same shape as the Tag set by GetSpecifiers.
        /// </summary>
        internal static Tuple<DesignInfo, DesignInfo.MaskManagerInfo.Specifier> AddToDesignInfo(Type maskManagerType, StandardMaskSpecifier specifier) {
            var userDesignInfo = EnsureUserDesignInfo();
            var maskManagerInfo = userDesignInfo.Items?.FirstOrDefault(x => x.Type == maskManagerType.Name);

            var specifierInfo = new DesignInfo.MaskManagerInfo.Specifier(userDesignInfo, specifier.Name, specifier.Specifier, GetValue(maskManagerType, specifier));
            if(maskManagerInfo == null) {
                maskManagerInfo = CreateNewMaskManagerInfo(userDesignInfo, specifierInfo, maskManagerType.Name);
            }
            else {
                maskManagerInfo.Specifiers = Append(maskManagerInfo.Specifiers, specifierInfo);
            }
            ReregisterMaskManagerInfo(maskManagerType);
            SaveDesignInfo(userDesignInfo);
            return new Tuple<DesignInfo, DesignInfo.MaskManagerInfo.Specifier>(userDesignInfo, specifierInfo);
        }

        /// <summary>
        /// Removes the specifier from every place it can appear. That includes the built-in
        /// catalog, which holds merged user items after loading, and the owning catalog, where an
        /// entry left with no specifiers is dropped. It also includes every loaded user catalog.
        /// Matching uses Specifier.Equals, that is Value, Name and Values. Afterwards the type is
        /// re-registered and the owning file is saved.
        /// </summary>
        internal static void DeleteFromDesignInfo(DesignInfo designInfo, DesignInfo.MaskManagerInfo.Specifier specifier, Type maskManagerType) {
            var predefinedMaskManagerInfo = predefinedDesignInfos.Items.FirstOrDefault(x => x.Type == maskManagerType.Name);
            if(predefinedMaskManagerInfo != null)
                if(predefinedMaskManagerInfo.Specifiers.Any(x => x.Equals(specifier)))
                    predefinedMaskManagerInfo.Specifiers = Remove(predefinedMaskManagerInfo.Specifiers, specifier);
            var maskManagerInfo = designInfo.Items.First(x => x.Type == maskManagerType.Name);
            maskManagerInfo.Specifiers = Remove(maskManagerInfo.Specifiers, specifier);
            if(maskManagerInfo.Specifiers.Length == 0)
                designInfo.Items = Remove(designInfo.Items, maskManagerInfo);
            for(int i = 0; i < userDesignInfos.Count; i++) {
                var item = userDesignInfos[i]?.Items.FirstOrDefault(x => x.Type == maskManagerType.Name);
                if(item != null && item.Specifiers.Any(x => x.Equals(specifier)))
                    item.Specifiers = Remove(item.Specifiers, specifier);
            }
            ReregisterMaskManagerInfo(maskManagerType);
            SaveDesignInfo(designInfo);
        }

        /// <summary>
        /// The stored specifier is found by value equality, so the lookup has to happen before
        /// Name, Value and Values are overwritten.
        /// </summary>
        static void UpdateSpecifier(DesignInfo designInfo, DesignInfo.MaskManagerInfo.Specifier specifier, Type maskManagerType, StandardMaskSpecifier updatedSpecifier) {
            var maskManagerInfo = designInfo.Items.First(x => x.Type == maskManagerType.Name);
            var specifiers = maskManagerInfo.Specifiers;
            var spec = specifiers.First(x => x.Equals(specifier));
            spec.Name = updatedSpecifier.Name;
            spec.Value = updatedSpecifier.Specifier;
            spec.Values = GetValue(maskManagerType, updatedSpecifier);
            ReregisterMaskManagerInfo(maskManagerType);
        }

        /// <summary>
        /// Replaces the specifiers registered for this mask manager type with the current combined
        /// list.
        /// </summary>
        static void ReregisterMaskManagerInfo(Type maskManagerType) {
            MaskManager.RegisterMaskManagerInfo(maskManagerType, AllSpecifiers(maskManagerType), null, null, null, null, null, true);
        }

        /// <summary>
        /// Builds the combined list from the built-in entry and each user catalog's entry. Merged
        /// user specifiers appear both in the built-in entry and in their user catalog as the same
        /// objects, so Distinct with DistinctSpecifiers keeps one of each.
        /// </summary>
        static IReadOnlyCollection<StandardMaskSpecifier> AllSpecifiers(Type maskManagerType) {
            var allSpecifiers = new List<StandardMaskSpecifier>();
            var predefinedMaskManagerInfo = predefinedDesignInfos.Items.FirstOrDefault(x => x.Type == maskManagerType.Name);
            if(predefinedMaskManagerInfo != null)
                allSpecifiers.AddRange(predefinedMaskManagerInfo.GetSpecifiers());
            for(int i = 0; i < userDesignInfos.Count; i++) {
                var userMaskManagerInfo = userDesignInfos[i]?.Items.FirstOrDefault(x => x.Type == maskManagerType.Name);
                if(userMaskManagerInfo != null)
                    allSpecifiers.AddRange(userMaskManagerInfo.GetSpecifiers());
            }
            return allSpecifiers.Distinct(DesignInfo.DistinctSpecifiers).ToList();
        }

        /// <summary>
        /// The first loaded user catalog receives new specifiers. If none is loaded, a catalog
        /// bound to user.masksettings in the settings folder is created and registered.
        /// </summary>
        static DesignInfo EnsureUserDesignInfo() {
            var designInfo = userDesignInfos.FirstOrDefault();
            if(designInfo == null) {
                designInfo = new DesignInfo();
                designInfo.PathToUserSettings = UserSettingsPath + settingsXmlDefaultFileName;
                userDesignInfos.Add(designInfo);
            }
            return designInfo;
        }

        /// <summary>
        /// Clears the read-only flag of an existing file so it can be opened for writing, or
        /// creates the folder when the file does not exist.
        /// </summary>
        static FileInfo GetFile(string fileName) {
            var file = new FileInfo(fileName);

            if(file.Exists) {
                file.IsReadOnly = false;
            }
            else {
                Directory.CreateDirectory(Path.GetDirectoryName(fileName));
            }

            return file;
        }

        static DesignInfo.MaskManagerInfo CreateNewMaskManagerInfo(DesignInfo designInfo, DesignInfo.MaskManagerInfo.Specifier specifier, string typeName) {
            var maskManagerInfo = new DesignInfo.MaskManagerInfo();
            maskManagerInfo.Type = typeName;
            maskManagerInfo.Specifiers = Append(maskManagerInfo.Specifiers, specifier);
            designInfo.Items = Append(designInfo.Items, maskManagerInfo);
            return maskManagerInfo;
        }

        // Helpers
        static T[] Append<T>(T[] array, T item) {
            // A null array, as on a freshly created entry, becomes a one-element array.
            if(array == null)
                return new T[] { item };

            var newArray = new T[array.Length + 1];
            array.CopyTo(newArray, 0);
            newArray[array.Length] = item;
            return newArray;
        }
        /// <summary>
        /// Returns a copy without the items equal to item; for example, [a, b, c] without b gives
        /// [a, c]. A one-element array always becomes empty, whatever it holds.
        /// </summary>
        static T[] Remove<T>(T[] array, T item) {
            if(array.Length == 0)
                return array;
            if(array.Length == 1)
                return EmptyArray<T>.Instance;

            var newArray = new T[array.Length - 1];
            int j = 0;
            foreach(var i in array) {
                if(!i.Equals(item)) {
                    newArray[j++] = i;
                }
            }
            return newArray;
        }

        /// <summary>
        /// Builds the Values string for a new or edited specifier in the form GetPreviews reads: a
        /// type letter, '@', and sample text. Numeric managers store the editor's preview text or
        /// two sample decimals. Date and time managers store only the letter, so their previews use
        /// the form's fixed Preview values, and text-based managers store the preview as plain
        /// text. The first matching base type decides the result.
        /// </summary>
        internal static string GetValue(Type maskManagerType, StandardMaskSpecifier specifier) {
            if(typeof(NumericMaskManager).IsAssignableFrom(maskManagerType)) {
                if(!string.IsNullOrEmpty(specifier.Preview))
                    return "s@" + specifier.Preview;
                return "m@1234.5678;m@-12.3456";
            }
            if(typeof(DateTimeMaskManager).IsAssignableFrom(maskManagerType))
                return "D@";
            if(typeof(DateTimeOffsetMaskManager).IsAssignableFrom(maskManagerType))
                return "K@";
            if(typeof(TimeSpanMaskManager).IsAssignableFrom(maskManagerType))
                return "T@";
            if(typeof(DateOnlyMaskManager).IsAssignableFrom(maskManagerType))
                return "X@";
            if(typeof(TimeOnlyMaskManager).IsAssignableFrom(maskManagerType))
                return "Y@";
            if(typeof(SimpleMaskManager).IsAssignableFrom(maskManagerType))
                return "s@" + specifier.Preview;
            if(typeof(RegularMaskManager).IsAssignableFrom(maskManagerType))
                return "s@" + specifier.Preview;
            if(typeof(RegExpMaskManager).IsAssignableFrom(maskManagerType))
                return "s@" + specifier.Preview;
            // For any other manager, an empty preview stores nothing.
            if(string.IsNullOrEmpty(specifier.Preview))
                return string.Empty;
            return "s@" + specifier.Preview;
        }

        /// <summary>
        /// A missing resource or unreadable XML gives null.
        /// </summary>
        static DesignInfo LoadPredefinedDesignInfo() {
            using(Stream stream = typeof(MaskSettingsForm).Assembly.GetManifestResourceStream(settingsXml)) {
                return LoadDesignInfo(stream);
            }
        }

        /// <summary>
        /// Each readable *.masksettings file in the folder is merged and kept, and unreadable ones
        /// are skipped. A missing folder leaves the catalog unchanged.
        /// </summary>
        static DesignInfo MergeUserDesignInfo(DesignInfo designInfo, string userSettingsPath) {
            if(Directory.Exists(userSettingsPath)) {
                var userSettingFiles = Directory.GetFiles(userSettingsPath, settingsXmlExt);
                for(int i = 0; i < userSettingFiles.Length; i++) {
                    var userDesignInfo = LoadUserDesignInfo(userSettingFiles[i]);
                    if(userDesignInfo != null) {
                        designInfo.Merge(userDesignInfo, userSettingFiles[i]);
                        userDesignInfos.Add(userDesignInfo);
                    }
                }
            }
            return designInfo;
        }

        static DesignInfo LoadUserDesignInfo(string path) {
            try {
                using(Stream stream = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read)) {
                    return LoadDesignInfo(stream);
                }
            }
            catch { return null; }
        }

        /// <summary>
        /// Any deserialization failure gives null instead of an exception.
        /// </summary>
        static DesignInfo LoadDesignInfo(Stream stream) {
            try {
                return SafeXml.Deserialize<DesignInfo>(stream, DesignInfo.ExtraTypes);
            } catch { return null; }
        }
        /// <summary>
        /// Writes a catalog to its own file. The stream is truncated first because OpenWrite keeps
        /// the existing bytes, which would otherwise trail shorter new content. Any failure is
        /// reported in a warning box instead of being thrown.
        /// </summary>
        static void SaveDesignInfo(DesignInfo designInfo) {
            try {
                var file = GetFile(designInfo.PathToUserSettings);
                using(var stream = file.OpenWrite()) {
                    stream.SetLength(0);
                    SafeXml.Serialize(stream, designInfo, DesignInfo.ExtraTypes);
                }
            } catch(Exception e) {
                XtraMessageBox.Show("Unable to save the mask. " + e.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }
        #endregion
    }
}
