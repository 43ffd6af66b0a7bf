/*
 * Serves as the base for overlay painters. The explicit interface members forward to protected
 * virtual ones, so subclasses override Draw, ProcessMessage and Dispose without exposing them
 * publicly.
 */
using System;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen {
    public abstract class OverlayWindowPainterBase : IOverlayWindowPainter, IDisposable {
        #region IOverlayWindowPainter Members
        protected abstract void Draw(OverlayWindowCustomDrawContext context);
        public OverlayWindowPainterBase() {
        }
        void IOverlayWindowPainter.Draw(OverlayWindowCustomDrawContext context) {
            Draw(context);
        }

        bool IOverlayWindowPainter.ProcessMessage(ref Message msg) {
            return ProcessMessage(ref msg);
        }
        void IDisposable.Dispose() {
            Dispose();
        }

        /// <summary>
        /// By default no message is handled, so a composite painter moves on to its next painter.
        /// </summary>
        protected virtual bool ProcessMessage(ref Message msg) {
            return false;
        }
        protected virtual void Dispose() {
        }
        #endregion
    }
}
