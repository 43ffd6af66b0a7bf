// Stand-in for the DevExpress library: DevExpress.Utils.VisualEffects.AdornerElement.
namespace DevExpress.Utils.VisualEffects
{
    /// <summary>An element drawn over a target (a control or a bar item).</summary>
    public class AdornerElement
    {
        public object TargetElement { get; set; }
    }
}
