/*
 * Combines several overlay painters into one and hands each message and each paint pass to them in
 * array order.
 */
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraSplashScreen;

namespace DevExpress.XtraSplashScreen {
    public sealed class OverlayWindowCompositePainter : OverlayWindowPainterBase {
        readonly IOverlayWindowPainter[] customPainters;
        public OverlayWindowCompositePainter(params IOverlayWindowPainter[] customPainters) {
            Guard.ArgumentNotNull(customPainters, "customPainters");
            this.customPainters = customPainters;
        }

        protected override bool ProcessMessage(ref Message msg) {
            for (int i = 0; i < customPainters.Length; i++) {
                // The first painter that reports a message as handled ends the loop, and later
                // painters never see that message.
                if (customPainters[i].ProcessMessage(ref msg)) return true;
            }
            return false;
        }

        protected override void Draw(OverlayWindowCustomDrawContext context) {
            for (int i = 0; i < customPainters.Length; i++) {
                // All painters share one context, so later painters draw over earlier ones.
                // DefaultDraw runs the standard drawing only while Handled is false, so it runs at
                // most once per pass.
                customPainters[i].Draw(context);
            }
        }
    }
}
