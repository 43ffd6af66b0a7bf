/*
 * Implements the list box shown inside an editor popup. It has no border, CanFocusListBox returns
 * false, and hot tracking stays off until the mouse moves. Enter and a left-button release over an
 * item close the owner form normally, and Escape closes it as cancelled. Each close goes through
 * the owner form's ClosePopupCore. The list also measures item widths from its paint appearance
 * and forwards best-width requests to EditorPopupListBoxViewInfo.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Popup {
    [ToolboxItem(false)]
    public class EditorPopupMenuListBox : ListBoxControl {
        public EditorPopupMenuListBox(EditorPopupForm ownerForm) {
            this.OwnerForm = ownerForm;
            SetStyle(ControlStyles.UserMouse, false);
            this.BorderStyle = BorderStyles.NoBorder;
            HotTrackItems = false;
            UseDisabledStatePainter = false;
        }
        /// <summary>
        /// Enter closes the popup and returns. Escape closes it as cancelled but still passes the
        /// key to OnKeyDown. Any other key goes only to OnKeyDown.
        /// </summary>
        public virtual void ProcessKeyDown(KeyEventArgs e) {
            if (e.KeyData == Keys.Enter) {
                ClosePopup(PopupCloseMode.Normal);
                return;
            }
            if (e.KeyData == Keys.Escape) {
                ClosePopup(PopupCloseMode.Cancel);
            }
            OnKeyDown(e);
        }
        /// <summary>
        /// Hot tracking is off from construction and is switched on by the first mouse move over
        /// the list.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e) {
            base.OnMouseMove(e);
            HotTrackItems = AllowHotTrackItems;
        }
        /// <summary>
        /// A left release closes the popup only when no handler marked the event handled and the
        /// point is over an item. Mouse capture is released in both cases. Other buttons leave
        /// capture as it is.
        /// </summary>
        protected override void OnMouseUp(MouseEventArgs e) {
            DXMouseEventArgs ev = DXMouseEventArgs.GetMouseArgs(e);
            base.OnMouseUp(ev);
            if(e.Button == MouseButtons.Left) {
                if(!ev.Handled && ViewInfo.GetItemInfoByPoint(e.Location) != null) {
                    Capture = false;
                    ClosePopup(PopupCloseMode.Normal);
                } else
                    Capture = false;
            }
        }
        /// <summary>
        /// Width is the measured text width plus one pixel plus the painter's horizontal padding.
        /// For example, 60 pixels of text and 8 of padding give 69.
        /// </summary>
        public virtual int CalcItemWidth(GraphicsInfo gInfo, object item) {
            string text = GetItemText(item);
            int width = PaintAppearance.CalcTextSize(gInfo.Cache,
                PaintAppearance.GetStringFormat(ViewInfo.DefaultTextOptions), text, 0).ToSize().Width + 1;
            width += ViewInfo.ListBoxItemPainter.GetHorzPadding(ViewInfo.ListBoxItemInfoArgs);
            return width;
        }
        protected virtual string GetItemText(object item) {
            return item.ToString();
        }
        protected override BaseStyleControlViewInfo CreateViewInfo() {
            return new EditorPopupListBoxViewInfo(this);
        }
        /// <summary>
        /// Falls back to Appearance while the view info does not exist yet.
        /// </summary>
        protected virtual AppearanceObject PaintAppearance {
            get { 
                if(ViewInfo != null) return ViewInfo.PaintAppearance;
                return Appearance;
            }
        }
        protected override void OnVisibleRowCountChanged(object sender, EventArgs e) {
            base.OnVisibleRowCountChanged(sender, e);
            OnVisibleRowCountChanged();
        }
        protected internal virtual bool IsMeasureItemAssigned { get { return false; } }
        protected internal virtual bool IsItemAutoHeight { get { return false; } }
        /// <summary>
        /// Item height is never set below the view info's minimum, and ItemAutoHeight follows
        /// IsItemAutoHeight, which is false here. Painters are refreshed last, after the appearance
        /// and height settings.
        /// </summary>
        protected internal void UpdateProperties() {
            ViewInfo.UpdateAppearances();
            HighlightedItemStyle = GetHighlightedItemStyle();
            ShowToolTipForTrimmedText = ShouldShowToolTipForTrimmedText();
            ItemHeight = Math.Max(ViewInfo.CalcItemMinHeight(), ItemHeight);
            ItemAutoHeight = IsItemAutoHeight;
            ViewInfo.UpdatePaintersCore();
        }
        /// <summary>
        /// After a DPI change, the item height is reset to the new minimum, which drops any larger
        /// value set earlier.
        /// </summary>
        protected override void DoDpiChangeAfterParent() {
            base.DoDpiChangeAfterParent();
            ItemHeight = ViewInfo.CalcItemMinHeight();
        }
        protected internal int CalcBestWidth(int height) {
            return ((EditorPopupListBoxViewInfo)ViewInfo).CalcBestWidth(height);
        }
        protected virtual HighlightStyle GetHighlightedItemStyle() {
            return HighlightStyle.Default;
        }
        protected virtual DefaultBoolean ShouldShowToolTipForTrimmedText() {
            return DefaultBoolean.Default;
        }
        /// <summary>
        /// Null when the list has no owner form.
        /// </summary>
        [Browsable(false)]
        public BaseEdit OwnerEdit {
            get {
                if(OwnerForm != null)
                    return OwnerForm.OwnerEdit;
                return null;
            }
        }
        protected virtual void OnVisibleRowCountChanged() {}
        protected override bool CanFocusListBox {
            get {
                return false;
            }
        }
        public EditorPopupForm OwnerForm { get; private set; }
        protected virtual bool AllowHotTrackItems { get { return true; } }
        /// <summary>
        /// Each close path of the list ends here, in the owner form.
        /// </summary>
        protected virtual void ClosePopup(PopupCloseMode mode) {
            OwnerForm.ClosePopupCore(mode);
        }
    }
}
