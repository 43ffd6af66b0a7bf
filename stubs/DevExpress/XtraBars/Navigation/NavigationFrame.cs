// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.NavigationFrame.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A container that shows one of its pages at a time.</summary>
    public class NavigationFrame : Panel
    {
    }
}
