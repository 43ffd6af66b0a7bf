// Stand-in for the DevExpress library: DevExpress.XtraBars.BarManagerAppearances.
namespace DevExpress.XtraBars
{
    /// <summary>Appearances of a bar manager's elements (kept, not drawn).</summary>
    public class BarManagerAppearances
    {
        public SubMenuAppearance SubMenu { get; } = new SubMenuAppearance();
    }
}
