// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.Length.
namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>The size of a row or column of a widget view's table, in its unit; kept.</summary>
    public class Length
    {
        public double UnitValue { get; set; } = 1.0;
    }
}
