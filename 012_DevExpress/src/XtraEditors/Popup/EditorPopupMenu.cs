/*
 * Shows a list of strings for a BaseEdit and writes the chosen one back to it. SetItems fills the
 * list while an update flag suppresses selection handling. While the popup is visible, each
 * selection change goes through the text edit's auto-complete provider, or straight into EditValue
 * for other editors. The form height fits at most 16 items. The width is either based on the
 * editor or, with AutoWidth, the list's best width clamped between a scaled minimum and maximum.
 * Closing normally commits the value, then the form is hidden and detached from the editor's
 * parent form.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Popup {
    [ToolboxItem(false)]
    public class EditorPopupMenu : EditorPopupForm {
        EditorPopupMenuListBox listBox;
        /// <summary>
        /// The list box is created lazily through ListBox, takes its look and feel from the
        /// editor's properties, and is added as a child control.
        /// </summary>
        public EditorPopupMenu(BaseEdit ownerEdit) : base(ownerEdit) {
            ListBox.LookAndFeel.ParentLookAndFeel = Properties.LookAndFeel;
            ListBox.UpdateProperties();
            ListBox.SelectedIndexChanged += new EventHandler(OnListBoxSelectedIndexChanged);
			Controls.Add(ListBox);
        }
        /// <summary>
        /// Does nothing while the popup is hidden or while SetItems is refilling, so clearing and
        /// adding items does not overwrite the editor's value.
        /// </summary>
        protected virtual void OnListBoxSelectedIndexChanged(object sender, EventArgs e) {
            if(!Visible || IsInUpdate) return;
            var controller = GetController();
            if(controller != null) {
                controller.AutoCompleteProvider.ProcessAutoCompleteValue(ResultValue, false);
            } else OwnerEdit.EditValue = ResultValue;
        }
        /// <summary>
        /// Adds only the first count entries, so count must not exceed items.Length.
        /// </summary>
        public void SetItems(string[] items, int count) {
            IsInUpdate = true;
            ListBoxItemCollection collection = ListBox.Items;
            collection.Clear();
            for(int i = 0; i < count; i++) {
                collection.Add(items[i]);
            }
            IsInUpdate = false;
        }
        bool IsInUpdate { get; set; }
        protected virtual int MaxVisibleItemCount { get { return 16; } }
        protected virtual int DefaultContentWidth { get { return 200; } }
        /// <summary>
        /// Example: 20 items of 18 pixels each are capped at 16, giving a height of 288 plus the
        /// vertical content padding. An empty list falls back to the 10 pixel floor.
        /// </summary>
        protected override System.Drawing.Size CalcFormSizeCore() {
            int itemCount = Math.Min(ListBox.ItemCount, MaxVisibleItemCount);
            var viewInfo = ((EditorPopupListBoxViewInfo)ListBox.ViewInfo);
            viewInfo.CalcTemplateMode();
            int height = 0;
            for(int n = 0; n < itemCount; n++) {
                Size sz = viewInfo.GetItemSize(n); 
                height += sz.Height;
            }
            const int minListHeight = 10;
            if(height < minListHeight) height = minListHeight;
            return CalcFormSize(new Size(DefaultContentWidth,
                 height + viewInfo.GetContentPadding().Vertical));
        }
        public bool AutoWidth { get; set; }
        /// <summary>
        /// With AutoWidth, the content width is first replaced by the list's best width. The base
        /// then adds the frame, the scaled minimum raises the result and the maximum lowers it.
        /// Without AutoWidth there is no maximum, and the minimum width is the editor's width.
        /// </summary>
        public override Size CalcFormSize(Size contentSize) {
            if(AutoWidth) {
                contentSize.Width = ListBox.CalcBestWidth(contentSize.Width);
            }
            Size size = base.CalcFormSize(contentSize);
            Size minimumSize = CalcScaledFormMinimumSize();
            if(minimumSize.Width > 0 && size.Width < minimumSize.Width)
                size.Width = minimumSize.Width;
            if(minimumSize.Height > 0 && size.Height < minimumSize.Height)
                size.Height = minimumSize.Height;
            int maxWidth = CalcFormMaxWidth();
            if(size.Width > maxWidth)
                size.Width = maxWidth;
            return size;
        }

        /// <summary>
        /// Without AutoWidth, only the height is scaled and the width is taken directly from the
        /// owner editor's Width.
        /// </summary>
        protected override Size CalcScaledFormMinimumSize() {
            Size minSize = CalcInitialFormMinimumSize();
            if(AutoWidth)
                return ScaleDPI.ScaleSize(minSize);
            return new Size(OwnerEdit.Width, ScaleDPI.ScaleVertical(minSize.Height));
        }
        /// <summary>
        /// With AutoWidth and a horizontal scale factor of 1.5, the cap is 750 pixels. A factor of
        /// zero or less gives no cap.
        /// </summary>
        protected virtual int CalcFormMaxWidth() {
            if(AutoWidth && ScaleDPI.ScaleFactorHorz > 0)
                return (int)(ScaleDPI.ScaleFactorHorz * 500);
            return int.MaxValue;
        }
        /// <summary>
        /// AutoWidth lowers the minimum width to 150 and keeps the base height of 30.
        /// </summary>
        protected override Size CalcInitialFormMinimumSize() {
            var minSize = base.CalcInitialFormMinimumSize();
            if(AutoWidth)
                minSize.Width = 150;
            return minSize;
        }
        public EditorPopupMenuListBox ListBox {
            get {
                if(listBox == null) listBox = CreateListBox();
                return listBox;
            }
        }
        protected override Control EmbeddedControl {
            get {
                return ListBox;
            }
        }
        protected virtual EditorPopupMenuListBox CreateListBox() {
            return new EditorPopupMenuListBox(this);
        }
        protected virtual bool AllowUpdateSelectedItem {
            get { return true; }
        }
        /// <summary>
        /// Reads the item at SelectedIndex afresh on each call.
        /// </summary>
        [DXCategory("Appearance")]
        public override object ResultValue {
            get {
                return ListBox.GetItem(ListBox.SelectedIndex);
            }
        }
        DevExpress.XtraEditors.TextEditController.TextEditController GetController() {
            TextEdit textEdit = OwnerEdit as TextEdit;
            if(textEdit != null)
                return textEdit.EditController;
            return null;
        }
        /// <summary>
        /// Normal closing commits QueryResultValue, while Cancel and Immediate do not. The
        /// auto-complete provider is told the popup closed in every mode. Whether this form is the
        /// active form is read before hiding, so that the owner form can be activated afterwards.
        /// </summary>
        protected override void ClosePopup(PopupCloseMode closeMode) {
            var controller = GetController();
            if(closeMode == PopupCloseMode.Normal) {
                if(controller != null) {
                    controller.AutoCompleteProvider.ProcessAutoCompleteValue(QueryResultValue(), true);
                } else OwnerEdit.EditValue = QueryResultValue();
            }
            if(controller != null) {
                controller.AutoCompleteProvider.OnPopupClosed();
            }
            bool useParentFormActivation = this == Form.ActiveForm;
            HidePopupForm();
            Form ownerForm = OwnerEdit.FindForm();
            if(ownerForm != null) {
                ownerForm.RemoveOwnedForm(this);
                if(useParentFormActivation) ownerForm.Activate();
            }
            base.ClosePopup(closeMode);
        }
    }
}
