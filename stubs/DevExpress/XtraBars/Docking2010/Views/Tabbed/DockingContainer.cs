// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Tabbed.DockingContainer.
namespace DevExpress.XtraBars.Docking2010.Views.Tabbed
{
    /// <summary>A container of a view's documents; only its orientation is kept.</summary>
    public class DockingContainer
    {
        public System.Windows.Forms.Orientation Orientation { get; set; }
    }
}
