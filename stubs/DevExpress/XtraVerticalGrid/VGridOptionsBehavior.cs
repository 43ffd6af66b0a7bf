// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridOptionsBehavior.
namespace DevExpress.XtraVerticalGrid
{
    public class VGridOptionsBehavior
    {
        public bool Editable { get; set; } = true;
        public bool AllowSort { get; set; } = true;
        public bool DragRowHeaders { get; set; }
    }
}
