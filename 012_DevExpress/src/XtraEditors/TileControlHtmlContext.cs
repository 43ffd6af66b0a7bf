/*
 * Links the HTML templates shown in tile items to their tile control. Pointer events from HTML
 * elements reach overridable handlers. Hover, move, out and invalidation callbacks mark the owning
 * tile's HTML dirty and repaint its bounds. Text selection can be saved and restored per integer
 * state key.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.Utils;
    using DevExpress.Utils.Extensions;
    using DevExpress.Utils.Html;
    using DevExpress.Utils.Html.Base;
    using DevExpress.Utils.Html.Internal;
    using System.Windows.Forms;

    public class TileControlHtmlContext : DxHtmlContext {
        ITileControl tileControlCore;
        /// <summary>
        /// Holds selections saved under state keys and supplies the text returned by
        /// GetSelectedText.
        /// </summary>
        DxHtmlSelectionStateHolder selectionHolder;
        public TileControlHtmlContext(ITileControl tileControl) {
            tileControlCore = tileControl;
            selectionHolder = new DxHtmlSelectionStateHolder(this);
        }
#pragma warning disable
        protected ITileControl Control { get { return tileControlCore; } }
#pragma warning restore
        protected override object SenderCore { get { return tileControlCore; } }
        protected override object GetContainerCore() { return DxHtmlBinderHelper.FindContainer(Control.Control); }
        protected override void SetCursor(DxHtmlElementBase element) {
            Control.Control.Cursor = GetCursor(element);
        }
        protected sealed override void RaiseMouseOverCore(DxHtmlElementMouseEventArgs e) {
            OnHtmlElementMouseOver(e);
            UpdateHtmlClientItem(e.RootElement);
        }
        protected sealed override void RaiseMouseOutCore(DxHtmlElementMouseEventArgs e) {
            OnHtmlElementMouseOut(e);
            UpdateHtmlClientItem(e.RootElement);
        }
        protected sealed override void RaiseMouseMoveCore(DxHtmlElementMouseEventArgs e) {
            OnHtmlElementMouseMove(e);
            UpdateHtmlClientItem(e.RootElement);
        }
        /// <summary>
        /// Resets the selection holder before the click reaches OnHtmlElementMouseClick; unlike
        /// hover and move, a click does not repaint the tile here.
        /// </summary>
        protected sealed override void RaiseMouseClickCore(DxHtmlElementMouseEventArgs e) {
            selectionHolder.Clear();
            OnHtmlElementMouseClick(e);
        }
        protected override void OnInvalidatedCallback(DxHtmlRootElement root) {
            UpdateHtmlClientItem(root);
        }
        /// <summary>
        /// Derived contexts can override this to supply their own argument type for down and up
        /// events.
        /// </summary>
        protected virtual DxHtmlElementMouseEventArgs CreateHandledMouseEventArgs(DxHtmlHitInfo hitInfo, MouseEventArgs e) {
            return new DxHtmlElementMouseEventArgs(hitInfo, e);
        }
        protected sealed override void OnMouseDownCallback(DxHtmlHitInfo hitInfo, MouseEventArgs e) {
            RaiseMouseDown(CreateHandledMouseEventArgs(hitInfo, e));
        }
        protected sealed override void RaiseMouseDownCore(DxHtmlElementMouseEventArgs e) {
            OnHtmlElementMouseDown(e);
        }
        protected sealed override void OnMouseUpCallback(DxHtmlHitInfo hitInfo, MouseEventArgs e) {
            RaiseMouseUp(CreateHandledMouseEventArgs(hitInfo, e));
        }
        protected sealed override void RaiseMouseUpCore(DxHtmlElementMouseEventArgs e) {
            OnHtmlElementMouseUp(e);
        }
        /// <summary>
        /// Blur, focus, load and double-click are accepted here but have no effect.
        /// </summary>
        protected override void RaiseBlurCore(DxHtmlElementEventArgs e) {
        }
        protected override void RaiseFocusCore(DxHtmlElementEventArgs e) {
        }
        protected override void RaiseLoadCore(DxHtmlElementEventArgs e) {
        }
        protected override void RaiseMouseDoubleClickCore(DxHtmlElementMouseEventArgs e) {
        }
        /// <summary>
        /// Down and up handlers return false by default, and the Raise methods here ignore the
        /// result.
        /// </summary>
        protected virtual bool OnHtmlElementMouseDown(DxHtmlElementMouseEventArgs e) { return false; }
        protected virtual bool OnHtmlElementMouseUp(DxHtmlElementMouseEventArgs e) { return false; }
        protected virtual void OnHtmlElementMouseOver(DxHtmlElementMouseEventArgs e) { }
        protected virtual void OnHtmlElementMouseOut(DxHtmlElementMouseEventArgs e) { }
        protected virtual void OnHtmlElementMouseMove(DxHtmlElementMouseEventArgs e) { }
        protected virtual void OnHtmlElementMouseClick(DxHtmlElementMouseEventArgs e) { }
        /// <summary>
        /// Acts only when the root's client is a TileItem with view info and an HTML element;
        /// otherwise nothing happens. Passing false for recalcHtml repaints without marking the
        /// HTML dirty.
        /// </summary>
        protected void UpdateHtmlClientItem(DxHtmlRootElement root, bool recalcHtml = true) {
            TileItem item = root.Client as TileItem;
            if(item != null && item.ItemInfo != null && item.HtmlElement != null) {
                if(recalcHtml) item.ItemInfo.SetHtmlDirty();
                // During inertial mouse scrolling the invalidation is skipped, but the dirty flag
                // set above is kept.
                if(!tileControlCore.Handler.InMouseScrollInertia)
                    Control.Invalidate(item.ItemInfo.Bounds);
            }
        }
        /// <summary>
        /// Saving also clears the root's live selection, so the root holds none until
        /// RestoreSelection is called with the same key.
        /// </summary>
        public void SaveSelection(DxHtmlRootElement root, int stateKey) {
            selectionHolder.Save(root, stateKey);
            root.Selection.Clear();
        }
        public void RestoreSelection(DxHtmlRootElement root, int stateKey) {
            selectionHolder.Restore(root, stateKey);
        }
        public string GetSelectedText() {
            return selectionHolder.SelectedText;
        }
        /// <summary>
        /// Selection may start on any element when mouse scrolling is off; with it on, only where
        /// the element's view info allows selecting content.
        /// </summary>
        protected override bool GetAllowSelectionStart(DxHtmlElementBase element) {
            return !tileControlCore.Handler.AllowMouseScrolling || element.ViewInfo.CanSelectContent;
        }
        public override bool GetRightToLeft() {
            return Control.Control.IsRightToLeft();
        }
    }
}
