// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TransitionAnimationProperties.
namespace DevExpress.XtraBars.Navigation
{
    /// <summary>The timing of a page transition (kept; the stand-in switches pages at once).</summary>
    public class TransitionAnimationProperties
    {
        public int FrameInterval { get; set; }
        public int FrameCount { get; set; }
    }
}
