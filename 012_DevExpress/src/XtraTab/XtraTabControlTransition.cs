/*
 * Exposes the inherited control transition's animation manager to the tab control. It forwards
 * frame drawing and listener registration, and starts an animation between two page images after
 * filling in timing parameters that were left unset.
 */
namespace DevExpress.XtraTab {
    using System.Drawing;
    using DevExpress.Utils;
    using DevExpress.Utils.Animation;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors;
    using DevExpress.XtraTab.Buttons;
    using DevExpress.XtraTab.Drawing;
    using DevExpress.XtraTab.Registrator;
    using DevExpress.XtraTab.ViewInfo;
    using System.ComponentModel.Design.Serialization;
    using DevExpress.Utils.Animation.Transitions;

    public class XtraTabControlTransition : ControlTransition {
        public XtraTabControlTransition() : base() { }
        protected internal void DrawFrame(GraphicsCache cache, Rectangle bounds) {
            this.AnimationManager.DrawFrame(cache, bounds);
        }
        protected internal void RunAnimation(Image from, Image to, int indexFrom, int indexTo, bool animateRightToLeft) {
            // Defaults are applied only when the value has not been set, so configured frame
            // settings are kept. They are written back into the transition's parameters, so they
            // remain in effect for later runs.
            if (!this.TransitionType.Parameters.FrameCount.HasValue) this.TransitionType.Parameters.FrameCount = 300;
            if (!this.TransitionType.Parameters.FrameInterval.HasValue) this.TransitionType.Parameters.FrameInterval = 10000;
            this.AnimationManager.RunAnimation(from, to, indexFrom, indexTo, animateRightToLeft);
        }
        protected internal void SetListener(IAnimationManagerListener listener) {
            this.AnimationManager.SetListener(listener);
        }
    }
}
