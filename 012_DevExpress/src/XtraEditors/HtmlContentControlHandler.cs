/*
 * Forwards mouse and keyboard input from an HTML content control to its HTML context, always
 * passing the root element. It keeps the last mouse-move args so a scroll can replay them, and
 * forgets them on mouse leave. While content is being selected, mouse moves drive auto-scroll and
 * mouse up suspends it. Mouse down and Tab or Shift+Tab dialog keys ask the context to check
 * whether to show an editor.
 */
using System.Windows.Forms;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Internal;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors {
    public class HtmlContentControlHandler {
        MouseEventArgs mea;
        public HtmlContentControlHandler(IHtmlContentControl owner) {
            this.Owner = owner;
        }
        protected IHtmlContentControl Owner { get; }
        public void OnResize() {
            Owner.Context.OnResize(Owner.Element);
            Owner.Invalidate(true);
        }
        public void OnMouseMove(MouseEventArgs e) {
            Owner.Context.OnMouseMove(Owner.Element, e);
            if(Owner.Context.IsContentSelection)
                Owner.ScrollInfo.RunAutoScroll(e.Location);
            mea = e;
        }

        /// <summary>
        /// Replays the last pointer position so the context re-evaluates the stationary pointer
        /// against scrolled content. Does nothing without an element or a stored move.
        /// </summary>
        public void OnScroll() {
            if(Owner.Element == null)
                return;
            if(mea == null) return;
            Owner.Context.OnMouseMove(Owner.Element, mea);
        }
        public void OnMouseDown(MouseEventArgs e) {
            Owner.Context.OnMouseDown(Owner.Element, e);
            // Passes true here, while the Tab path passes false.
            Owner.Context.CheckShowEditor(Owner.Element, true);
        }
        public void OnMouseUp(MouseEventArgs e) {
             if(Owner.Context.IsContentSelection)
                Owner.ScrollInfo.SuspendAutoScroll();
            Owner.Context.OnMouseUp(Owner.Element, e);
        }
        public void OnMouseLeave() {
            Owner.Context.OnMouseLeave();
            mea = null;
        }
        public void OnDialogKeyDown(KeyEventArgs ea) {
            this.OnKeyDown(ea, true);
        }
        public void OnKeyDown(KeyEventArgs ea, bool isDialogKey = false) {
            Owner.Context.OnKeyDown(Owner.Element, ea);
            if (isDialogKey) {
                // Exact key data only, so Ctrl+Tab or other modifier combinations do not trigger
                // the check.
                if (ea.KeyData == Keys.Tab || ea.KeyData == (Keys.Tab | Keys.Shift))
                    Owner.Context.CheckShowEditor(Owner.Element, false);
            }
        }
        public void OnKeyUp(KeyEventArgs ea) {
            Owner.Context.OnKeyUp(Owner.Element, ea);
        }
        public void OnKeyPress(KeyPressEventArgs ea) {
            Owner.Context.OnKeyPress(Owner.Element, ea);
        }
    }
}
