// Stand-in for the DevExpress library: DevExpress.Utils.Animation.Transitions.

namespace DevExpress.Utils.Animation
{
    /// <summary>The animation between two pages; kept, not played.</summary>
    public enum Transitions { Fade, SlideFade, Push, Shape, Dissolve, Zoom, Cover, Comb, Clock, Cross }
}
