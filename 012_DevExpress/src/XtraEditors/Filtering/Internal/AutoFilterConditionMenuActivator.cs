/*
 * Lets the user pick a column's auto-filter condition from a popup menu opened by clicking the
 * condition image inside a filter-row editor. UpdateFilterEditorProperties prepares the editor
 * and, on a full pass, hooks the mouse handlers; a mouse-down on the context image calls
 * ShowFocusedColumnFilterMenu, which builds the menu through the derived CreateMenu and shows it.
 * At most one menu is kept in ActiveFilterRowMenu, and replacing it unhooks, hides and disposes
 * the previous one. A menu click stores the new condition through the indexer, reapplies the
 * filter value and refreshes the editor image, while close-up clears the menu later through
 * BeginInvoke.
 */
using DevExpress.Utils.Menu;
using System;
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Filtering.Internal {
    public abstract class AutoFilterConditionMenuActivator<TColumn> : IAutoFilterConditionMenuActivator<TColumn> where TColumn : class {
        /// <summary>
        /// The menu currently open, owned by this class: it is disposed when replaced or cleared.
        /// </summary>
        DXPopupMenu activeFilterRowMenu;
        public DXPopupMenu ActiveFilterRowMenu {
            get { return activeFilterRowMenu; }
            // Assigning the same instance does nothing, so an open menu is never disposed by
            // itself. Handlers are removed before HidePopup, so hiding the old menu cannot queue
            // another reset through OnAutoFilterMenuCloseUp. The setter does not subscribe to the
            // new value; ShowFocusedColumnFilterMenu does that before assigning.
            set {
                if(activeFilterRowMenu == value) return;
                if(activeFilterRowMenu != null) {
                    activeFilterRowMenu.CloseUp -= OnAutoFilterMenuCloseUp;
                    activeFilterRowMenu.ItemClick -= OnAutoFilterMenuClick;
                    if(activeFilterRowMenu.Visible)
                        activeFilterRowMenu.HidePopup();
                    activeFilterRowMenu.Dispose();
                }
                activeFilterRowMenu = value;
            }
        }
        /// <summary>
        /// With onlyVisual true only the condition image is refreshed, which is how
        /// OnAutoFilterMenuClick calls it. With false it also hooks the mouse handlers, adds an
        /// empty combo item and relaxes the edit mask. BeginUpdate and EndUpdate in try/finally
        /// batch all changes, and EndUpdate still runs after the early return below.
        /// </summary>
        public void UpdateFilterEditorProperties(BaseEdit editor, bool onlyVisual) {
            var properties = editor.Properties;
            properties.BeginUpdate();
            try {
                if(UseBufferedChanges())
                    properties.EditValueChangedFiringMode = Controls.EditValueChangedFiringMode.Buffered;
                // An empty filter cell shows no placeholder text and stays editable whatever the
                // column's own settings are.
                properties.NullText = "";
                properties.ReadOnly = false;
                // Check editors get no condition image. Their grayed state stands for a null
                // value, so an unset filter shows as indeterminate.
                if(editor is CheckEdit) {
                    var checkEdit = (CheckEdit)editor;
                    checkEdit.Properties.AllowGrayed = true;
                    checkEdit.Properties.ValueGrayed = null;
                }
                else {
                    var focusedColumn = GetFocusedColumn();
                    // The image and the click handling appear only when the condition may change
                    // for this column's value type, and only on TextEdit-based editors.
                    if(IsAllowAutoFilterConditionChange(properties, GetType(focusedColumn))) {
                        var computedTextEdit = editor as TextEdit;
                        if(computedTextEdit != null) {
                            // SVG and raster images are alternatives: the global setting picks
                            // one, both placed at the near side of the editor.
                            if(WindowsFormsSettings.GetAllowDefaultSvgImages()) {
                                var image = GetSvgImage(focusedColumn);
                                var size = GetSvgImageSize(focusedColumn);
                                computedTextEdit.Properties.ContextImageOptions.UpdateAutoFilterSvgImage(image, size, ContextImageAlignment.Near);
                            }
                            else {
                                var image = GetImage(focusedColumn);
                                computedTextEdit.Properties.ContextImageOptions.UpdateAutoFilterImage(image, ContextImageAlignment.Near);
                            }
                            // Handlers are added only on the full pass, so visual refreshes do not
                            // subscribe them again.
                            if(!onlyVisual) {
                                editor.MouseDown += OnAutoFilterEditorMouseDown;
                                editor.MouseUp += OnAutoFilterEditorMouseUp;
                            }
                        }
                    }
                }
                if(onlyVisual) return;
                var imageComboBox = editor as ImageComboBoxEdit;
                if(imageComboBox != null) {
                    // The combo gets an item whose value is null, inserted first with empty text,
                    // so the user can select "no value". It is added only if no such item exists
                    // yet.
                    var emptyComboboxItem = imageComboBox.Properties.Items.GetItem(null);
                    if(emptyComboboxItem == null)
                        imageComboBox.Properties.Items.Insert(0, new Controls.ImageComboBoxItem(String.Empty, null));
                }
                var computedTextEdit2 = editor as TextEdit;
                // Text editors whose mask may be reset accept non-masked input, so partial text
                // can be typed as a filter.
                if(computedTextEdit2 != null && ShouldResetEditMask(editor)) {
                    if(computedTextEdit2.Properties.HasMaskSettings)
                        computedTextEdit2.Properties.MaskSettings.EnableNonMaskedInput();
                }
            }
            finally {
                properties.EndUpdate();
            }
        }
        /// <summary>
        /// Returns false for date and time editors, which keep their masks. A non-TextEdit or an
        /// editor without mask settings returns true; otherwise the mask manager type decides.
        /// Example: a TextEdit with a DateOnly mask manager returns false, while one with another
        /// mask manager returns true.
        /// </summary>
        protected virtual bool ShouldResetEditMask(BaseEdit editor) {
            if(editor is DateEdit) return false;
            if(editor is DateTimeOffsetEdit) return false;
            if(editor is TimeSpanEdit) return false;
            if(editor is TimeEdit) return false;
            var computedTextEdit = editor as TextEdit;
            return computedTextEdit == null || !computedTextEdit.Properties.HasMaskSettings || ShouldResetEditMask(computedTextEdit.Properties.MaskSettings);
        }
        /// <summary>
        /// IsAssignableFrom also matches derived mask managers, so subclasses of these three keep
        /// their masks too.
        /// </summary>
        protected virtual bool ShouldResetEditMask(Mask.MaskSettings maskSettings) {
            var maskManagerType = maskSettings.GetMaskManagerType();
            if(typeof(Data.Mask.DateTimeOffsetMaskManager).IsAssignableFrom(maskManagerType)) return false;
            if(typeof(Data.Mask.DateOnlyMaskManager).IsAssignableFrom(maskManagerType)) return false;
            if(typeof(Data.Mask.TimeOnlyMaskManager).IsAssignableFrom(maskManagerType)) return false;
            return true;
        }
        /// <summary>
        /// Only a press inside the context image bounds counts: it is marked handled so the editor
        /// does not process it, and the menu opens. The cast relies on the handlers being attached
        /// only to TextEdit editors.
        /// </summary>
        void OnAutoFilterEditorMouseDown(object sender, MouseEventArgs e) {
            var editor = (BaseEdit)sender;
            var viewInfo = (ViewInfo.TextEditViewInfo)editor.GetViewInfo();
            if(viewInfo != null) {
                if(viewInfo.ContextImageBounds.Contains(e.Location)) {
                    Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = true;
                    ShowFocusedColumnFilterMenu(editor);
                }
            }
        }
        /// <summary>
        /// The matching release on the image is also marked handled, so the click is consumed on
        /// both down and up.
        /// </summary>
        void OnAutoFilterEditorMouseUp(object sender, MouseEventArgs e) {
            var editor = (BaseEdit)sender;
            var viewInfo = (ViewInfo.TextEditViewInfo)editor.GetViewInfo();
            if(viewInfo != null) {
                if(viewInfo.ContextImageBounds.Contains(e.Location)) {
                    Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = true;
                }
            }
        }
        /// <summary>
        /// The method toggles: if a menu is already open, the call closes it and returns. Otherwise
        /// the menu is anchored under the editor's bottom-left corner, or its bottom-right corner
        /// in right-to-left layout. Example: an editor 120 wide and 20 high uses client point
        /// (0,20), or (120,20) in RTL, converted to screen. A null menu from CreateMenu shows
        /// nothing. A failed ShowMenu clears and disposes the menu through the setter.
        /// </summary>
        public void ShowFocusedColumnFilterMenu(BaseEdit editor = null) {
            editor = editor ?? ActiveEditor;
            if(editor == null) return;
            if(activeFilterRowMenu != null) {
                ActiveFilterRowMenu = null;
                return;
            }
            var menu = CreateMenu(editor.Properties, GetFocusedColumn());
            if(menu != null) {
                menu.CloseUp += OnAutoFilterMenuCloseUp;
                menu.ItemClick += OnAutoFilterMenuClick;
                ActiveFilterRowMenu = menu;
                var rtl = editor.ViewInfo.RightToLeft;
                var editorShowScreenPoint = editor.PointToScreen(new System.Drawing.Point(rtl ? editor.Width : 0, editor.Height));
                if(!ShowMenu(menu, editorShowScreenPoint))
                    ActiveFilterRowMenu = null;
            }
        }
        /// <summary>
        /// The reset is queued rather than done at once, so the menu is not disposed while it is
        /// still raising its own CloseUp event.
        /// </summary>
        void OnAutoFilterMenuCloseUp(object sender, EventArgs e) { BeginInvoke(() => { ActiveFilterRowMenu = null; }); }
        /// <summary>
        /// A tag equal to GetClearFilterTag clears the filter value. A condition tag replaces the
        /// column's condition, and the current editing value is re-sent only when the condition
        /// really changed. After that the editor image is refreshed visually. Any other tag is
        /// ignored.
        /// </summary>
        protected virtual void OnAutoFilterMenuClick(object sender, DXMenuItemEventArgs args) {
            var column = GetFocusedColumn();
            if(column == null)
                return;
            var tag = args.Item.Tag;
            if(Equals(tag, GetClearFilterTag())) {
                SetFilterRowValue(column, null);
                return;
            }
            if(tag is ColumnAutoFilterCondition) {
                var currentCondition = this[column];
                this[column] = (ColumnAutoFilterCondition)tag;
                if(currentCondition != this[column])
                    SetFilterRowValue(column, EditingValue);
                if(ActiveEditor != null)
                    UpdateFilterEditorProperties(ActiveEditor, true);
            }
        }
        /// <summary>
        /// Everything below comes from the derived class: the focused column and active editor,
        /// per-column condition storage, images, menu creation and display, filter-value updates
        /// and deferred execution.
        /// </summary>
        protected abstract bool UseBufferedChanges();
        protected abstract ColumnAutoFilterCondition this[TColumn column] { get; set; }
        protected abstract TColumn GetFocusedColumn();
        protected abstract BaseEdit ActiveEditor { get; }
        protected abstract object EditingValue { get; }
        protected abstract System.Drawing.Image GetImage(TColumn column);
        protected abstract Utils.Svg.SvgImage GetSvgImage(TColumn column);
        protected abstract System.Drawing.Size GetSvgImageSize(TColumn column);
        /// <summary>
        /// Returns the column's value type, which decides together with the editor whether the
        /// condition may change.
        /// </summary>
        protected abstract Type GetType(TColumn column);
        protected abstract Enum GetClearFilterTag();
        protected abstract bool IsAllowAutoFilterConditionChange(Repository.RepositoryItem item, Type valueType);
        protected abstract DXPopupMenu CreateMenu(Repository.RepositoryItem item, TColumn column);
        protected abstract bool ShowMenu(DXPopupMenu menu, System.Drawing.Point editorScreenPoint);
        protected abstract void SetFilterRowValue(TColumn column, object value);
        protected abstract void BeginInvoke(MethodInvoker queuedAction);
    }
}
