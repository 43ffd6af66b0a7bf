/*
 * Small adapters for overlay drawing. A skin provider always reports the skin name it was built
 * with. An easing base class routes IAnimationEasingFunction.Ease to a protected EaseCore. A
 * linear easing returns its input unchanged.
 */
using DevExpress.Skins;
namespace DevExpress.XtraSplashScreen
{
    using System.ComponentModel;
    [
    EditorBrowsable(EditorBrowsableState.Never)
    ]
    public class OverlayLayeredWindowSkinProvider : ISkinProvider
    {
        readonly string skinName;
        public OverlayLayeredWindowSkinProvider(string skinName) {
            this.skinName = skinName;
        }
        string ISkinProvider.SkinName => this.skinName;
    }
    [
    EditorBrowsable(EditorBrowsableState.Never)
    ]
    public abstract class AnimationEasingFunctionBase : IAnimationEasingFunction
    {
        protected abstract double EaseCore(double value);
        double IAnimationEasingFunction.Ease(double value) {
            return this.EaseCore(value);
        }
    }
    [
    EditorBrowsable(EditorBrowsableState.Never)
    ]
    public class LinearAnimationFunction : AnimationEasingFunctionBase
    {
        protected override double EaseCore(double value) {
            return value;
        }
    }
}
