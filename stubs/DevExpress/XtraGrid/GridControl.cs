// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridControl (declared here only as a field type).
using System.Windows.Forms;

namespace DevExpress.XtraGrid
{
    public class GridControl : Control { }
}
