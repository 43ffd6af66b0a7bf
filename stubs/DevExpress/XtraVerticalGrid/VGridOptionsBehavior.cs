// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridOptionsBehavior.
namespace DevExpress.XtraVerticalGrid
{
    public class VGridOptionsBehavior
    {
        public bool Editable { get; set; } = true;
    }
}
