// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItemLink.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    /// <summary>A link to a bar item; the stand-in's links are the items themselves (BarItem derives from it), so Item is the item.</summary>
    public class BarItemLink : Component
    {
        public BarItem Item { get { return this as BarItem; } }
        /// <summary>Whether a separator goes before the link (kept).</summary>
        public bool BeginGroup { get; set; }
    }
}
