// Stand-in for the DevExpress library: DevExpress.Utils.VisualEffects.Badge.
namespace DevExpress.Utils.VisualEffects
{
    /// <summary>A small text (a count) shown at a corner of its target.</summary>
    public class Badge : AdornerElement
    {
        public BadgeProperties Properties { get; } = new BadgeProperties();
    }
}
